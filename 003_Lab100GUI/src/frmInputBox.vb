Option Strict Off
Option Explicit On

''' <summary>
''' Asks for one or two lines of text (a name, a password, an exam code, school data). The caller
''' sets the flags and texts before ShowDialog and reads StrValue/StrValue2 in its ButtonPressed
''' handler; the box never closes itself, so the handler decides when the input is accepted.
''' </summary>
Friend Class frmInputBox
	Inherits System.Windows.Forms.Form

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	''' <summary>0 is OK, 1 is Cancel.</summary>
	Public Event ButtonPressed(ByRef iButtonID As Short)

	''' <summary>1 shows one input line, 2 shows the second line as well.</summary>
	Public lNumberOfInputLines As Integer = 1
	''' <summary>The exam batch code: at most 8 characters.</summary>
	Public bGEPTInput As Boolean
	''' <summary>The exam code letters are taken in upper case.</summary>
	Public bAPEcamCode As Boolean
	''' <summary>A user name: characters that a folder name cannot hold are refused.</summary>
	Public bNameInput As Boolean

	Public ReadOnly Property StrValue() As String
		Get
			Return txtInput.Text
		End Get
	End Property

	Public ReadOnly Property StrValue2() As String
		Get
			Return txtInput2.Text
		End Get
	End Property

	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		lblTitle.Text = sTitleCaption
	End Sub

	''' <summary>
	''' The prompts of the first and second input lines and a note under them; "_" is a line
	''' break. An empty note is not shown.
	''' </summary>
	Public Sub SetMessage(ByRef sMessage As String, ByRef sMessage2 As String, ByRef sMessage3 As String)
		lblMessage.Text = Replace(sMessage, "_", vbCrLf)
		lblMessage2.Text = Replace(sMessage2, "_", vbCrLf)
		lblMessage3.Text = Replace(sMessage3, "_", vbCrLf)
	End Sub

	''' <summary>A caption of "99" hides that button.</summary>
	Public Sub SetButtonCaption(ByRef sButton1Caption As String, ByRef sButton2Caption As String)
		ucPicBtnOK.Caption = sButton1Caption
		If sButton2Caption = CStr(99) Then
			ucPicBtnCancel.Visible = False
		Else
			ucPicBtnCancel.Visible = True
			ucPicBtnCancel.Caption = sButton2Caption
		End If
	End Sub

	''' <summary>The typed characters are shown as stars.</summary>
	Public Sub setFormToPwd()
		txtInput.PasswordChar = "*"c
	End Sub

	Private Sub frmInputBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lTop As Integer

		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With

		If bGEPTInput Then txtInput.MaxLength = 8
		If bAPEcamCode Then txtInput.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper

		' The controls are stacked from the top: prompt, line, second prompt, second line, note.
		lTop = lblTitle.Top + lblTitle.Height + 8
		lTop = PlaceLabel(lblMessage, lTop)
		txtInput.Top = lTop
		lTop = txtInput.Top + txtInput.Height + 8
		If lNumberOfInputLines >= 2 Then
			lTop = PlaceLabel(lblMessage2, lTop)
			txtInput2.Top = lTop
			lTop = txtInput2.Top + txtInput2.Height + 8
		Else
			lblMessage2.Visible = False
			txtInput2.Visible = False
		End If
		lTop = PlaceLabel(lblMessage3, lTop)

		For Each oBtn As Lab100PicButton In New Lab100PicButton() {ucPicBtnOK, ucPicBtnCancel}
			oBtn.FontName = LANGUAGE.CurrentFont
			SetButtonProperties(oBtn, 1000)
			oBtn.Top = lTop
		Next
		If ucPicBtnCancel.Visible Then
			ucPicBtnOK.Left = txtInput.Left
			ucPicBtnCancel.Left = txtInput.Left + txtInput.Width - ucPicBtnCancel.Width
		Else
			ucPicBtnOK.Left = (Me.ClientSize.Width - ucPicBtnOK.Width) \ 2
		End If
		Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, ucPicBtnOK.Top + ucPicBtnOK.Height + 10)
	End Sub

	''' <summary>Shows a label at lTop and returns the top of what follows; an empty one is hidden.</summary>
	Private Function PlaceLabel(ByVal lbl As System.Windows.Forms.Label, ByVal lTop As Integer) As Integer
		If lbl.Text = "" Then
			lbl.Visible = False
			Return lTop
		End If
		With lbl
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.Top = lTop
			If UI.bRightToLeft Then .TextAlign = System.Drawing.ContentAlignment.TopRight
		End With
		Return lbl.Top + lbl.Height + 4
	End Function

	Private Sub frmInputBox_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		txtInput.Focus()
	End Sub

	Private Sub frmInputBox_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
	End Sub

	Private Sub txtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress, txtInput2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Enter acts as OK and Esc as Cancel (or OK when Cancel is hidden).
		If KeyAscii = 13 Then
			eventArgs.Handled = True
			ucPicBtnOK_Click(ucPicBtnOK, Nothing)
			Exit Sub
		End If
		If KeyAscii = 27 Then
			eventArgs.Handled = True
			If ucPicBtnCancel.Visible Then
				ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)
			Else
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
			End If
			Exit Sub
		End If
		If bNameInput And InStr("\/:*?""<>|", eventArgs.KeyChar) > 0 Then
			Beep()
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		RaiseEvent ButtonPressed(1)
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
