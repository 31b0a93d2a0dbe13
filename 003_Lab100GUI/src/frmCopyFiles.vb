' Lets the teacher pick audio or other files and copy them into a chosen folder on the MSU drive,
' with progress shown in lblStatus. The Copy click runs a multi-select file dialog, then a modal
' frmFolderSelection rooted at MSU.Drive. Its FolderSelected event stores the choice in
' m_sTargetFolder, which the click reads only after that dialog closes. Dragging the title label
' with the left button moves the window, using the grab offset that MouseDown records.
Option Strict Off
Option Explicit On

''' <summary>
''' The MSU window: copies files the teacher picks into a folder of the MSU (the main window
''' synchronises the MSUs once this modal window has closed). SetWindowPos(top, left) places it;
''' LoadWindow captions it. lblMSU names the MSU drive.
''' </summary>
Friend Class frmCopyFiles
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Position of the cursor within lblTitle at the left-button press; MouseMove subtracts it so
	''' the grabbed point stays under the cursor.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Private WithEvents fFolderSelection As frmFolderSelection
	Private m_sTargetFolder As String

	''' <summary>Top first, then left, in pixels.</summary>
	Public Sub SetWindowPos(ByVal lTop As Integer, ByVal lLeft As Integer)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Location = New System.Drawing.Point(lLeft, lTop)
	End Sub

	Public Sub LoadWindow()
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(10551, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {lblMSU, lblStatus}
			lbl.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lbl.Font.Size, lbl.Font.Style)
			lbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		Next
		lblMSU.Text = TRANSLATION.text(10614, "") & TRANSLATION.text(10506, "") & " " & MSU.Drive
		lblStatus.Text = ""
		ucPicBtnCopy.FontName = LANGUAGE.CurrentFont
		ucPicBtnCopy.Caption = TRANSLATION.text(10550, "")
		SetButtonProperties(ucPicBtnCopy, 1000)
		ucPicBtnClose.FontName = LANGUAGE.CurrentFont
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		SetButtonProperties(ucPicBtnClose, 1000)
		' Right-aligns the Close button 12 pixels from the client area's right edge.
		ucPicBtnClose.Left = Me.ClientSize.Width - ucPicBtnClose.Width - 12
	End Sub

	''' <summary>Asks for the files, then for the MSU folder, and copies them there.</summary>
	Private Sub ucPicBtnCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCopy.Click
		Dim sTarget As String
		Dim lCopied As Integer

		Using dlg As New System.Windows.Forms.OpenFileDialog
			dlg.Multiselect = True
			dlg.Title = TRANSLATION.text(10550, "")
			dlg.Filter = TRANSLATION.text(10521, "Audio files") & "|*.wav;*.mp3;*.wma|*.*|*.*"
			If Trim(UI.sMediaFileOpenPath & "") <> "" AndAlso System.IO.Directory.Exists(UI.sMediaFileOpenPath) Then dlg.InitialDirectory = UI.sMediaFileOpenPath
			If dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

			' Cleared before each selection, so closing the folder window without choosing leaves
			' Nothing and the copy is abandoned.
			m_sTargetFolder = Nothing
			fFolderSelection = New frmFolderSelection
			With fFolderSelection
				.FolderName = MSU.Drive & "\"
				.Title = TRANSLATION.text(10551, "")
				.LoadWindow()
				.ShowDialog(Me)
				' The window is disposed here, and the field is then cleared so its events no
				' longer reach this form.
				.Dispose()
			End With
			fFolderSelection = Nothing
			If m_sTargetFolder Is Nothing Then Exit Sub
			sTarget = m_sTargetFolder

			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			For Each sFile As String In dlg.FileNames
				lblStatus.Text = TRANSLATION.text(10553, "") & " " & System.IO.Path.GetFileName(sFile)
				lblStatus.Refresh()
				Try
					' Overwrites a file of the same name in the target. A failure is logged and
					' shown, and the loop goes on with the next file.
					System.IO.File.Copy(sFile, System.IO.Path.Combine(sTarget, System.IO.Path.GetFileName(sFile)), True)
					APPLOG.WriteLine("Copied to MSU: " & sFile & " -> " & sTarget)
					lCopied += 1
				Catch ex As Exception
					APPLOG.WriteLine("Copy to MSU failed: " & sFile & ": " & ex.Message)
					MsgBox(ex.Message, MsgBoxStyle.Exclamation, lblTitle.Text)
				End Try
			Next
			Me.Cursor = System.Windows.Forms.Cursors.Default
			' For example, three files picked with one failure show "2 / 3".
			lblStatus.Text = lCopied & " / " & dlg.FileNames.Length
			' The next file dialog opens in the folder of the first picked file.
			UI.sMediaFileOpenPath = System.IO.Path.GetDirectoryName(dlg.FileNames(0))
		End Using
	End Sub

	Private Sub fFolderSelection_FolderSelected(ByRef sFolder As String) Handles fFolderSelection.FolderSelected
		m_sTargetFolder = sFolder
	End Sub

	Private Sub ucPicBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnClose.Click
		Me.Close()
	End Sub

	Private Sub frmCopyFiles_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnCopy.FreeMemory()
		ucPicBtnClose.FreeMemory()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Moves the window by the cursor's shift from the grab point: grabbed at X=40 and now
			' at X=55, Left grows by 15. Width and height 0 are ignored because only Location is
			' specified.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
