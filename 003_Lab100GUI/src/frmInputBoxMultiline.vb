' A modal form that edits three text fields. The caller may fill them through StrValue, StrValue2
' and StrValue3 before ShowDialog. Enter, Esc and the two picture buttons all end in the single
' ButtonPressed event. The form never closes itself, so it stays open until the handler closes it.
' A typed ";" or "|" is refused in every field.
Option Strict Off
Option Explicit On

''' <summary>
''' Edits one podcast directory record: the internet address, the FTP folder and the name of the
''' remote directory (StrValue, StrValue2, StrValue3, stored as "address;folder;name"). The caller
''' may set the values before ShowDialog and reads them in its ButtonPressed handler, which also
''' closes the box.
''' </summary>
Friend Class frmInputBoxMultiline
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The cursor's offset inside lblTitle when the left button went down; MouseMove keeps that
	''' point under the cursor while the box is dragged.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	''' <summary>0 is OK, 1 is Cancel.</summary>
	Public Event ButtonPressed(ByRef iButtonID As Short)

	''' <summary>
	''' Setting the value before ShowDialog puts it in the first box as the start text; reading it
	''' afterwards returns whatever the user left there.
	''' </summary>
	Public Property StrValue() As String
		Get
			Return txtInput.Text
		End Get
		Set(ByVal Value As String)
			txtInput.Text = Value
		End Set
	End Property

	Public Property StrValue2() As String
		Get
			Return txtInput2.Text
		End Get
		Set(ByVal Value As String)
			txtInput2.Text = Value
		End Set
	End Property

	Public Property StrValue3() As String
		Get
			Return txtInput3.Text
		End Get
		Set(ByVal Value As String)
			txtInput3.Text = Value
		End Set
	End Property

	''' <summary>
	''' The three prompts and both button captions come from TRANSLATION, so the form's design-time
	''' texts are replaced on every load.
	''' </summary>
	Private Sub frmInputBoxMultiline_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(11198, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		' Each prompt is followed by its example where the language has one.
		lblMessage.Text = TRANSLATION.text(11294, "") & " " & TRANSLATION.text(11295, "")
		lblMessage2.Text = TRANSLATION.text(11296, "") & " " & TRANSLATION.text(11297, "")
		lblMessage3.Text = TRANSLATION.text(11198, "")
		' All three prompts get the same font and colour and, in a right-to-left language, right
		' alignment.
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {lblMessage, lblMessage2, lblMessage3}
			lbl.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lbl.Font.Size, lbl.Font.Style)
			lbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			If UI.bRightToLeft Then lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
		Next
		For Each txt As System.Windows.Forms.TextBox In New System.Windows.Forms.TextBox() {txtInput, txtInput2, txtInput3}
			txt.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
		Next
		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
		ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
		SetButtonProperties(ucPicBtnCancel, 1000)
		' Only Cancel is moved: its right edge lines up with the first box's right edge, while OK
		' keeps its design-time position.
		ucPicBtnCancel.Left = txtInput.Left + txtInput.Width - ucPicBtnCancel.Width
	End Sub

	Private Sub frmInputBoxMultiline_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
	End Sub

	''' <summary>
	''' One handler serves all three boxes. Handled = True stops Enter, Esc and the refused
	''' characters from reaching the text. Esc always raises Cancel, because this form has no way to
	''' hide that button.
	''' </summary>
	Private Sub txtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress, txtInput2.KeyPress, txtInput3.KeyPress
		' ";" separates the fields of the stored record, so it cannot be typed.
		Select Case Asc(eventArgs.KeyChar)
			Case 13
				eventArgs.Handled = True
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
			Case 27
				eventArgs.Handled = True
				ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)
			Case Asc(";"), Asc("|")
				Beep()
				eventArgs.Handled = True
		End Select
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		RaiseEvent ButtonPressed(1)
	End Sub

	''' <summary>
	''' Only a left-button press records an offset; the drag in MouseMove also checks for the left
	''' button.
	''' </summary>
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	''' <summary>
	''' With offset X 50 and the cursor at X 70, the form's left moves 20 to the right, which brings
	''' the grab point back under the cursor. Nothing happens while the form is maximised or
	''' minimised.
	''' </summary>
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
