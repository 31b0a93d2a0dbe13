' Load stacks the spin box, its caption and the buttons under the message label, whose height
' follows the text given to SetMessage. It then sizes the window to fit them. The buttons only
' raise ButtonPressed; the caller reads timeValue_Renamed in its handler and closes the window.
Option Strict Off
Option Explicit On

''' <summary>
''' Asks how many minutes to add. The caller sets the captions before ShowDialog; ButtonPressed
''' gives 0 for OK and 1 for Cancel, timeValue_Renamed holds the minutes, and the handler closes
''' the window.
''' </summary>
Friend Class frmTimeMessage
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Where the title label was grabbed; MouseMove keeps that point under the cursor while
	''' dragging.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event ButtonPressed(ByRef iButtonID As Short)

	''' <summary>The minutes chosen.</summary>
	Public ReadOnly Property timeValue_Renamed() As Integer
		Get
			' Converts the spin box's Decimal value; its range is the control's own minimum and
			' maximum.
			Return CInt(updTime.Value)
		End Get
	End Property

	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		lblTitle.Text = sTitleCaption
	End Sub

	''' <summary>"_" is a line break.</summary>
	Public Sub SetMessage(ByRef sMessage As String)
		' e.g. "Add time_to the session" shows as two lines.
		lblMessage.Text = Replace(sMessage, "_", vbCrLf)
	End Sub

	Public Sub SetButtonCaption(ByRef sButton1Caption As String, ByRef sButton2Caption As String)
		ucPicBtnOK.Caption = sButton1Caption
		ucPicBtnCancel.Caption = sButton2Caption
	End Sub

	Private Sub frmTimeMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {lblMessage, lblMinutes}
			lbl.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lbl.Font.Size, lbl.Font.Style)
			lbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		Next
		lblMinutes.Text = TRANSLATION.text(10735, "")
		' The message may span lines; the time line and the buttons follow it.
		lblMessage.AutoSize = True
		' 6 px under the message; the caption sits 3 px lower so it lines up with the spin box
		' text.
		updTime.Top = lblMessage.Top + lblMessage.Height + 6
		lblMinutes.Top = updTime.Top + 3
		For Each oBtn As Lab100PicButton In New Lab100PicButton() {ucPicBtnOK, ucPicBtnCancel}
			oBtn.FontName = LANGUAGE.CurrentFont
			SetButtonProperties(oBtn, 1000)
			' Both buttons sit 10 px under the spin box.
			oBtn.Top = updTime.Top + updTime.Height + 10
		Next
		' Cancel is kept 12 px from the right edge; OK keeps its designer position.
		ucPicBtnCancel.Left = Me.ClientSize.Width - ucPicBtnCancel.Width - 12
		' The window ends 10 px below the buttons, e.g. buttons at top 120 and 30 high give a
		' client height of 160.
		Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, ucPicBtnOK.Top + ucPicBtnOK.Height + 10)
	End Sub

	Private Sub frmTimeMessage_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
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
