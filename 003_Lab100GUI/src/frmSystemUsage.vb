' Shows two usage counters read from MSU in a small window, each with a caption, a value label and
' a trailing lblHour label. Load positions each label relative to the ones before it, sizes the
' form to fit, applies translated captions through SetCaptions and sets
' UI.bSystemUsageWindowVisible, which FormClosing clears. UpdateMSUTimers refreshes the two values
' while the window is open. The OK button, Enter and Escape all raise ButtonPressed with ID 0, and
' dragging the title label moves the form.
Option Strict Off
Option Explicit On

Friend Class frmSystemUsage
	Inherits System.Windows.Forms.Form
	'Main process window
	'Window is shown when showing system timers
	Public Event ButtonPressed(ByRef iButtonID As Short)
	
	''' <summary>
	''' Pointer position inside lblTitle at the left-button press, in units of 15 per pixel;
	''' lblTitle_MouseMove subtracts it to get the drag distance.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	
	Private Const CONTROL_OFFSET As Short = 150 'Distance between 2 control rows
	
    Private bCaptionsSet As Boolean
	
    ''' <summary>
    ''' Rewrites both value labels from the current MSU counters; Load sets them only once, so later
    ''' changes appear only when this is called.
    ''' </summary>
    Public Function UpdateMSUTimers()
        lblMSUPowerOnValue.Text = CStr(MSU.lPowerOnTime)
        lblEliceConnectedValue.Text = (CStr(MSU.lEliceConnectedTime))
    End Function
	
	Private Sub frmSystemUsage_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		'Give focus to txtfocus, so that arrow keys are not captured by buttons
		txtFocus.Focus()
	End Sub
	
	Private Sub frmSystemUsage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'Title label
		With lblTitle
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
		End With
		
		'View Label
		With lblMSUPowerOn
			.Width = 167
            ' Each row's Top is derived from the control above it, so changing one label's height
            ' or gap shifts every row below it.
            .Top = lblTitle.Top + lblTitle.Height + 20
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		End With
		
		'MSU power on time
		With lblMSUPowerOnValue
			.Left = lblMSUPowerOn.Left + lblMSUPowerOn.Width
			.Top = lblMSUPowerOn.Top
			.ForeColor = lblMSUPowerOn.ForeColor
            .Text = CStr(MSU.lPowerOnTime)
		End With
		
		'Hour
		With lblHour(0)
            ' Placed 5 pixels past the value label's right edge; the value label's width is not
            ' set here, so its design-time width decides where lblHour(0) lands.
            .Left = lblMSUPowerOnValue.Left + lblMSUPowerOnValue.Width + 5
			.Top = lblMSUPowerOn.Top
			.ForeColor = lblMSUPowerOn.ForeColor
		End With
		
		'Elice connected time
		With lblEliceConnected
            .Top = lblMSUPowerOn.Top + lblMSUPowerOn.Height + 10
			.Left = lblMSUPowerOn.Left
			.Width = lblMSUPowerOn.Width
			.Font = New System.Drawing.Font(.Font.FontFamily, lblMSUPowerOn.Font.SizeInPoints)
			.ForeColor = lblMSUPowerOn.ForeColor
		End With
		
		'Elice connected time value
		With lblEliceConnectedValue
			' Shares the first value's Left so both value columns line up, and lblHour(1) likewise
			' copies lblHour(0).Left.
			.Left = lblMSUPowerOnValue.Left
			.Top = lblEliceConnected.Top
			.Width = lblEliceConnectedValue.Width
			.ForeColor = lblEliceConnected.ForeColor
            .Text = CStr(MSU.lEliceConnectedTime)
		End With
		
		'Hour
		With lblHour(1)
			.Left = lblHour(0).Left
			.Top = lblEliceConnected.Top
			.ForeColor = lblEliceConnected.ForeColor
			.Font = New System.Drawing.Font(.Font.FontFamily, lblEliceConnected.Font.SizeInPoints)
		End With
		
		' Must run before the button is placed and before the form height reads ucPicBtnOK.Height.
		Call SetButtonProperties(ucPicBtnOK, 1500)
		
		'OK button
		With ucPicBtnOK
            .Top = lblEliceConnected.Top + lblEliceConnected.Height + 20
			.Left = 10
		End With
		
		With Me
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            ' Form fits to the right edge of lblHour(1) and the bottom of the OK button, with a
            ' 20-pixel margin on each.
            .Width = lblHour(1).Left + lblHour(1).Width + 20
            .Height = ucPicBtnOK.Top + ucPicBtnOK.Height + 20
		End With
		
		' Set only after the form width is known, so the title band spans the whole window.
		lblTitle.Width = Me.Width
		
		' Runs after layout, so positions are not recomputed for the length of translated text.
		Call SetCaptions()
		
        UI.bSystemUsageWindowVisible = True

	End Sub
	
	''' <summary>
	''' Applies translated text and the current language font to each caption while keeping its
	''' existing size; both lblHour labels use text 10741.
	''' </summary>
	Public Sub SetCaptions()
		
		With lblTitle
            .Text = TRANSLATION.text(10739, "")
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
		End With
		
		With lblMSUPowerOn
            .Text = TRANSLATION.text(10740, "")
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
		End With
		
		With lblHour(0)
            .Text = TRANSLATION.text(10741, "")
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
		End With
		
		With lblHour(1)
            .Text = TRANSLATION.text(10741, "")
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
		End With
		
		With lblEliceConnected
            .Text = TRANSLATION.text(10742, "")
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
		End With
		
		With ucPicBtnOK
            .Caption = TRANSLATION.text(10621, "")
            .FontName = LANGUAGE.CurrentFont
		End With
		
	End Sub
	
	Public Sub SetWinPosition(ByRef lPosLeft As Integer, ByRef lPosTop As Integer)
		' Divides by 15 to get pixels, for example 3000 and 1500 place the form at 200 and 100.
		Me.Left = lPosLeft / 15
		Me.Top = lPosTop / 15
	End Sub
	
	Private Sub frmSystemUsage_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' lblTitle matches no case in SetButtonHilit, so moving over the form body only clears the
        ' OK highlight.
        Call SetButtonHilit(lblTitle)
		
	End Sub

	Private Sub frmSystemUsage_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Cancel is written back unchanged, so this handler does not stop the close.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		ucPicBtnOK.FreeMemory()
		
		UI.bSystemUsageWindowVisible = False
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtFocus_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFocus.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Select Case KeyAscii
			' Enter clicks OK only while the button is visible; Escape clicks it regardless.
			Case System.Windows.Forms.Keys.Return
				If ucPicBtnOK.Visible Then
					Call ucPicBtnOK_Click(ucPicBtnOK, Nothing)
				End If
			Case System.Windows.Forms.Keys.Escape
				Call ucPicBtnOK_Click(ucPicBtnOK, Nothing)
		End Select
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		RaiseEvent ButtonPressed((0))
	End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' MouseButtons.Left is &H100000, so this gives 1 for the left button alone; Right gives 2,
		' and Left plus Right gives 3, which does not start a drag.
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
				' The offsets are relative to the label, which moves with the form, so each event
				' shifts by the pointer's distance from the grab point: pressed at x 10 (150) and
				' moved to x 14 (210), the form moves (210 - 150) / 15 = 4 pixels right.
				Me.SetBounds(Me.Left + (X - MOVE_OFFSET_X) / 15, Me.Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Resets the OK button to image 0 of frmDigiLab.imgBtn1500, then uses image 1 only when the
	''' named control is ucPicBtnOK.
	''' </summary>
	Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
	    'Set all buttons to not hilit
        With ucPicBtnOK
            .ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
        End With

	    'Set current button hilit
        Select Case cHilitControl.Name
            Case "ucPicBtnOK"
                With ucPicBtnOK
                    .ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
                End With
        End Select
		
	End Sub
	
    Private Sub ucPicBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.MouseMove
        Call SetButtonHilit(ucPicBtnOK)

    End Sub
End Class
