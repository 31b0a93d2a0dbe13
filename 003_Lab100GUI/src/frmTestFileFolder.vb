' Lets the user name a new folder for a saved test, with a timestamp default, and reports the
' outcome to the owner through the ButtonPressed event. Load fills the name box from the current
' date and time plus m_sFolderNameExtension. Save creates the folder under UI.sStudentTracksFolder
' if it is missing. Browse opens a modal frmFolderSelection whose events write the chosen folder
' into shared fields. Cancel and Escape only raise the event; closing the form is left to the
' event's handler.
Option Strict Off
Option Explicit On

Friend Class frmTestFileFolder
	Inherits System.Windows.Forms.Form
	
	Private Const CONTROL_OFFSET As Short = 120
	
	''' <summary>
	''' Mouse-down point inside the title label, in twips (pixels times 15), used as the anchor
	''' while dragging the borderless form.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	
	''' <summary>
	''' Must be set by the caller before Load runs: the extension is appended to the default name
	''' there, and the default folder is the starting point for Browse.
	''' </summary>
	Public m_sDefaultFolder As String
	Public m_sSelectedFolder As String
	Public m_sFolderNameExtension As String

    Private WithEvents fFolderSelection As frmFolderSelection
	Private folderSelectionCancelled As Boolean
	
	''' <summary>
	''' The button ID is 0 for Save with the new folder name, 1 for Cancel with Nothing, and 2 for
	''' Browse with the selected folder.
	''' </summary>
	Public Event ButtonPressed(ByRef iButtonID As Short, ByRef sFolderName As String)
	
	Private WithEvents fInvalidCharacterMessage As frmSimpleMessage
	
	''' <summary>
	''' Builds a fresh modal message each time; its button handler closes it, after which the
	''' reference is dropped.
	''' </summary>
	Private Sub ShowInvalidCharactersMessage()
		
		fInvalidCharacterMessage = New frmSimpleMessage
		With fInvalidCharacterMessage
			Call .SetTitleCaption((TRANSLATION.text((10710), "")))
			Call .SetMessage(("_" & TRANSLATION.text((10833), "") & "__"), "")
			' The form's pixel position is scaled by 15, the same pixel-to-twip factor used for
			' the mouse coordinates below.
			Call .SetWinPosition(CInt((15 * Me.Left)), CInt((15 * Me.Top)))
			Call .SetButtonCaption((TRANSLATION.text((10621), "")), CStr(99), "99")
			Call .ShowDialog(Me)
		End With
		
		fInvalidCharacterMessage = Nothing
		
	End Sub
	
	Private Sub fFolderSelection_CancelPressed() Handles fFolderSelection.CancelPressed
		
		folderSelectionCancelled = True
		
	End Sub
	
    Private Sub fFolderSelection_FolderSelected(ByRef sFolder As String) Handles fFolderSelection.FolderSelected
		
		txtFolderName.Text = sFolder
		m_sSelectedFolder = sFolder
		
	End Sub
	
	Private Sub fInvalidCharacterMessage_ButtonPressed(ByRef iButtonID As Short) Handles fInvalidCharacterMessage.ButtonPressed
		
		fInvalidCharacterMessage.Close()
		
	End Sub
	
	''' <summary>
	''' Selecting the whole name on activation lets typing replace the suggested default at once.
	''' </summary>
	Private Sub frmTestFileFolder_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		With txtFolderName
			
			.SelectionStart = 0
			.SelectionLength = Len(txtFolderName.Text)
			
		End With
		
	End Sub
	
	Private Sub frmTestFileFolder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		
		Dim currentDate As Date
		Dim sDateTime As String
		
		BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		
		' Centres the form over frmDigiLab's classroom picture: with frmDigiLab.Left 100,
		' picClassroom.Left 10, picClassroom.Width 600 and Me.Width 300, Left becomes
		' 100+10+300-150 = 260.
		Me.Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width \ 2 - Me.Width \ 2
		Me.Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2 - Me.Height \ 2
		
		With lblTitle
			
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text((10749), "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.Width - 2
			
		End With
		
		With lblSaveText
			
			.Left = 8
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text((10750), "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			
		End With
		
		With txtFolderName
			
			.Left = 8
			.Text = vbNullString
			
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(LANGUAGE.CurrentCharSet))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
			
			currentDate = Today
            ' Produces year_MM_DD_HHMM, with each part after the year padded to two digits, so a
            ' month of 3 becomes "03".
            sDateTime = CStr(Year(currentDate)) & "_" & Month(currentDate).ToString("00") & "_" & DateAndTime.Day(currentDate).ToString("00") & "_" & Hour(TimeOfDay).ToString("00") & Minute(TimeOfDay).ToString("00") ' Convert the string date and time into a numeric-valid filename
			.Text = EliminateForbiddenCharsFromAFilename(sDateTime, "") 'eliminate forbidden chars
			.Text = .Text & m_sFolderNameExtension
			
		End With
		
		With ucPicBtnSave
			
			.Left = 8
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text((10648), "")
            Call SetButtonProperties(ucPicBtnSave, 2000)
			
		End With
		
		With ucPicBtnCancel
			
            Call SetButtonProperties(ucPicBtnCancel, 2000)
			' Right-aligns Cancel with the text box on Save's row; it must follow
			' SetButtonProperties so that .Width is final.
			.Left = txtFolderName.Left + txtFolderName.Width - .Width
			.Top = ucPicBtnSave.Top
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text((10522), "")
			
		End With
		
		With ucPicBtnBrowse
			
			.Left = 8
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text((10746), "")
            Call SetButtonProperties(ucPicBtnBrowse, 2000)
			
		End With
		
		' Shrinks the form to end 16 pixels below the Browse button, which is treated as the
		' lowest control.
		Me.Height = CInt(ucPicBtnBrowse.Top + ucPicBtnBrowse.Height + 16.0)
		
	End Sub
	
	Private Sub frmTestFileFolder_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As Windows.Forms.CloseReason = eventArgs.CloseReason
		
		Call ucPicBtnSave.FreeMemory()
		Call ucPicBtnCancel.FreeMemory()
		Call ucPicBtnBrowse.FreeMemory()
		
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' Integer division by &H100000 turns MouseButtons.Left into 1, the VB6 LeftButton value.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = VB6.MouseButtonConstants.LeftButton Then
			
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
			
		End If
		
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = VB6.MouseButtonConstants.LeftButton Then
			
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' Moves the form by the mouse's travel since mouse-down, converted back from twips
				' to pixels; a width and height of 0 are ignored because only X and Y are
				' specified.
				Me.SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
			End If
			
		End If
		
	End Sub
	
	Private Sub txtFolderName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFolderName.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Enter acts as Save and Escape as Cancel, calling the click handlers directly with no
		' event arguments.
		If KeyAscii = System.Windows.Forms.Keys.Enter Then
			
			Call ucPicBtnSave_Click(ucPicBtnSave, Nothing)
			
		End If
		
		If KeyAscii = System.Windows.Forms.Keys.Escape Then
			
			Call ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)

        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

	End Sub
	
	Private Sub ucPicBtnBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnBrowse.Click
		
        ' A new dialog is created on each click, and the flag is reset so that a cancel from an
        ' earlier browse cannot carry over.
        fFolderSelection = New frmFolderSelection
		folderSelectionCancelled = False
		
		With fFolderSelection
			
			.FolderName = m_sDefaultFolder
			.Title = TRANSLATION.text((10748), "")
			Call .LoadWindow()
			Call .ShowDialog(Me)
			
		End With
		
		fFolderSelection.Close()
		
		' If the dialog closes without raising either event, the flag stays False and the event is
		' raised with whatever m_sSelectedFolder already held.
		If Not folderSelectionCancelled Then
			
            RaiseEvent ButtonPressed(2, Me.m_sSelectedFolder)
			
        Else

            Me.txtFolderName.Focus()

        End If
		
	End Sub
	
	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		
        RaiseEvent ButtonPressed(1, Nothing)
		
	End Sub
	
	Private Sub ucPicBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnSave.Click

		Dim sNewFolderName As String
		Dim sNewFolderPath As String
		
		sNewFolderName = Trim(txtFolderName.Text)
		
        If sNewFolderName = vbNullString Then

            Call Beep()

        Else
            ' A slash of either kind would make the name a nested path under the tracks folder, so
            ' it is rejected before any folder is created.
            If (InStr(sNewFolderName, "\") > 0) Or (InStr(sNewFolderName, "/") > 0) Then

                Call Beep()

                Call ShowInvalidCharactersMessage()

            Else ' Ok. The name does not contain any "\" char.

                ' Names of 40 characters or more are cut to their first 40; a 45-character name
                ' loses its last five.
                If Not Len(sNewFolderName) < 40 Then sNewFolderName = Strings.Left(sNewFolderName, 40) 'restrict folder name to 40 chars
                sNewFolderPath = UI.sStudentTracksFolder & "\" & sNewFolderName
                ' An existing folder is accepted as is; only when creation fails is the error
                ' shown, and then no event is raised.
                If Not FolderExists(sNewFolderPath) Then
                    If Not CreateFolder(sNewFolderPath) Then

                        Call ShowInvalidCharactersMessage()

                        Exit Sub

                    End If

                End If
                ' The owner receives the bare folder name, not the full path under
                ' UI.sStudentTracksFolder.
                RaiseEvent ButtonPressed(0, sNewFolderName)

            End If
        End If

    End Sub
End Class
