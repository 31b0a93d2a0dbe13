Option Strict Off
Option Explicit On

''' <summary>
''' Lets the teacher pick a folder. The caller sets Title and FolderName (the folder to start
''' from), calls LoadWindow and ShowDialog; OK raises FolderSelected with the picked folder, which
''' FolderName then also holds, and Cancel raises CancelPressed and sets CancelButtonPressed. The
''' window closes itself before raising either event, so a handler may close or dispose it.
''' </summary>
Friend Class frmFolderSelection
	Inherits System.Windows.Forms.Form

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event FolderSelected(ByRef sFolder As String)
	Public Event CancelPressed()

	Public FolderName As String
	Public Title As String
	Private m_bCancelButtonPressed As Boolean

	Public ReadOnly Property CancelButtonPressed() As Boolean
		Get
			Return m_bCancelButtonPressed
		End Get
	End Property

	''' <summary>Captions the window and opens the tree at FolderName.</summary>
	Public Sub LoadWindow()
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = Title
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		txtFolder.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
		ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
		SetButtonProperties(ucPicBtnCancel, 1000)
		ucPicBtnCancel.Left = trvFolders.Left + trvFolders.Width - ucPicBtnCancel.Width

		txtFolder.Text = FolderName
		If Trim(FolderName) <> "" Then trvFolders.SelectNodeByPath(FolderName)
	End Sub

	Private Sub trvFolders_AfterSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles trvFolders.AfterSelect
		txtFolder.Text = trvFolders.Path
	End Sub

	Private Sub frmFolderSelection_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		' Nothing is picked until a folder node is selected.
		If trvFolders.Path Is Nothing Then
			Beep()
			Exit Sub
		End If
		FolderName = trvFolders.Path
		m_bCancelButtonPressed = False
		Me.Close()
		RaiseEvent FolderSelected(FolderName)
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		m_bCancelButtonPressed = True
		Me.Close()
		RaiseEvent CancelPressed()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
