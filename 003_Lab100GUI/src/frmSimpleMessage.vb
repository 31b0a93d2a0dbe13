' Displays a message dialog with up to three picture buttons, an optional link and a title label
' that drags the form. Callers configure it through SetTitleCaption, SetButtonCaption and
' SetMessage. SetButtonCaption lays the buttons out against the current form width. SetMessage
' then word-wraps the text, stacks the link and buttons beneath it and resizes the form from the
' Cancel button's right edge, so button captions should be set first. A click records its index in
' ClickedButtonIndex and raises ButtonPressed, and hovering swaps button images through
' SetButtonHilit and UnhilitControls.
Option Strict Off
Option Explicit On
Friend Class frmSimpleMessage
	Inherits System.Windows.Forms.Form
	
	'******************************************************************************************
	'* Name: frmSimpleMessage - Can be used to show any type of message. "_" inside of the sMessage string
	'*		is interpretted as a line break.
	'******************************************************************************************
	
    Private MOVE_OFFSET_X As Single
    ''' <summary>
    ''' Together with MOVE_OFFSET_X, holds the cursor position inside the title label at left
    ''' mouse-down, multiplied by 15, so lblTitle_MouseMove can shift the form by the cursor's
    ''' travel.
    ''' </summary>
    Private MOVE_OFFSET_Y As Single
    ''' <summary>
    ''' Margin subtracted, with a further 50, from the scaled form width when SetMessage decides
    ''' whether a line must wrap.
    ''' </summary>
    Private Const CONTROL_OFFSET As Short = 150
    ''' <summary>
    ''' Set by SetButtonCaption so that the Load handler does not overwrite a custom button layout
    ''' with the default OK/Cancel one.
    ''' </summary>
    Dim bCaptionsSet As Boolean
    Dim m_sTitleCaption As String
    ''' <summary>
    ''' Raised with 0 for OK, 1 for Cancel and 2 for the third button, the same values stored in
    ''' m_ClickedButtonIndex.
    ''' </summary>
    Public Event ButtonPressed(ByRef iButtonID As Short)
    ''' <summary>
    ''' Stays 0 until SetButtonCaption sets it to 1, 2 or 3. Only the value 3 switches
    ''' SetButtonHilit and UnhilitControls to the 1000 image set.
    ''' </summary>
    Dim lButtonCount As Short
    Dim m_ClickedButtonIndex As Integer
	
	''' <summary>
	''' Gives txtFocus the focus when it is enabled, so Enter and Escape reach txtFocus_KeyPress.
	''' </summary>
	Private Sub frmSimpleMessage_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If Me.txtFocus.Enabled = True Then
			Me.txtFocus.Focus()
		End If
		Me.BringToFront()
	End Sub
	
	Private Sub frmSimpleMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With Me.lblMessageText
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			If UI.bRightToLeft Then
				.RightToLeft = System.Windows.Forms.RightToLeft.No
				.TextAlign = System.Drawing.ContentAlignment.TopRight
			Else
				.TextAlign = System.Drawing.ContentAlignment.TopLeft
			End If
		End With
		With Me.URLLink
			.BackColor = RGB(167, 174, 179)
			.ForeColor = System.Drawing.ColorTranslator.ToOle(Color.Blue)
			.Font = LANGUAGE.CurrentFont
			.Charset = LANGUAGE.CurrentCharSet
		End With
		With Me.lblTitle
			' A title passed to SetTitleCaption before the form loads is reapplied here; otherwise
			' the fixed default text is used.
			If (m_sTitleCaption = vbNullString) Then
				.Text = "Lab 100"
			Else
				.Text = m_sTitleCaption
			End If
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
		End With
		
		' Default layout of two buttons, placed side by side and spaced from the current form
		' width.
		If Not bCaptionsSet Then
			ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
			ucPicBtnOK.FontName = LANGUAGE.CurrentFont
			ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
			ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
			SetButtonProperties(ucPicBtnOK, 1500)
			SetButtonProperties(ucPicBtnCancel, 1500)
			' Three equal gaps around two buttons. For example, a width of 400 and buttons 100
			' wide give Left = 200 / 3, about 67, and Cancel starts 12 past OK's right edge.
			ucPicBtnOK.Left = (Me.Width - (2 * ucPicBtnOK.Width)) / 3
			ucPicBtnCancel.Left = ucPicBtnOK.Left + ucPicBtnOK.Width + 12
		End If
	End Sub
	
    Public ReadOnly Property ClickedButtonIndex() As Integer
        Get
            Return m_ClickedButtonIndex
        End Get
    End Property
	
	''' <summary>
	''' Both arguments are divided by 15, so callers pass values 15 times the form's Left and Top
	''' units.
	''' </summary>
	Public Sub SetWinPosition(ByRef lPosLeft As Integer, ByRef lPosTop As Integer)
		Me.Left = lPosLeft / 15
		Me.Top = lPosTop / 15
	End Sub
	
	
	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		m_sTitleCaption = sTitleCaption
		Me.lblTitle.Text = m_sTitleCaption
	End Sub
	
	''' <summary>
	''' The text "99" acts as a sentinel. Passing it as the second caption hides Cancel. Leaving the
	''' third at its default leaves the third button untouched and keeps the count at 1 or 2.
	''' </summary>
	Public Sub SetButtonCaption(ByRef sButton1Caption As String, ByRef sButton2Caption As String, Optional ByRef sButton3Caption As String = "99")
		ucPicBtnOK.Caption = sButton1Caption
		
		If sButton2Caption = CStr(99) Then
			ucPicBtnCancel.Visible = False
			lButtonCount = 1
		Else
			ucPicBtnCancel.Caption = sButton2Caption
			lButtonCount = 2
		End If
		
		If Not sButton3Caption = CStr(99) Then
			ucPicBtn3rd.Visible = True
			ucPicBtn3rd.Caption = sButton3Caption
			lButtonCount = 3
		End If
		
		Select Case lButtonCount
			Case 1 'just OK
				SetButtonProperties(ucPicBtnOK, 1500)
				' With one button, OK is centred: (Width - button width) / 2.
				ucPicBtnOK.Left = (Me.Width - ucPicBtnOK.Width) / 2
			Case 2 'OK - Cancel
				SetButtonProperties(ucPicBtnOK, 1500)
				SetButtonProperties(ucPicBtnCancel, 1500)
				' Same spacing rule as the Load handler, but with a 10-unit gap between OK and
				' Cancel.
				ucPicBtnOK.Left = ((Me.Width) - (2 * ucPicBtnOK.Width)) / 3
				ucPicBtnCancel.Left = ucPicBtnOK.Left + ucPicBtnOK.Width + 10
			Case 3 'OK - Cancel - 3rd
				ucPicBtn3rd.FontName = LANGUAGE.CurrentFont
				SetButtonProperties(ucPicBtnOK, 1000)
				SetButtonProperties(ucPicBtnCancel, 1000)
				SetButtonProperties(ucPicBtn3rd, 1000)
				ucPicBtn3rd.Top = ucPicBtnOK.Top
				' OK keeps its earlier Left, and the third button mirrors that margin on the
				' right. With Width 400, OK.Left 20 and buttons 80 wide, 3rd.Left = 400 - 80 - 20
				' = 300.
				ucPicBtn3rd.Left = Me.Width - ucPicBtn3rd.Width - ucPicBtnOK.Left
				' Cancel's Left is the midpoint of the other two Lefts, (20 + 300) / 2 = 160, so
				' equal-width buttons leave equal gaps.
				ucPicBtnCancel.Left = (ucPicBtnOK.Left + ucPicBtn3rd.Left) / 2
		End Select
		bCaptionsSet = True
	End Sub
	
	''' <summary>
	''' sMessage is ByRef. The caller's variable is replaced by the converted text and then consumed
	''' word by word, so after the call it holds only the last piece.
	''' </summary>
	Public Sub SetMessage(ByRef sMessage As String, Optional ByRef sLink As String = "")
		'Hide link
		If sLink = "" Then
			Me.URLLink.Visible = False
		End If
		
        Dim sTemp As String
        Dim sChar As String
        Dim iPos As Integer
        Dim sLine As String
        Dim sWrapped As String
		
		'replacing "_" with vbCrLf
		For iPos = 1 To Len(sMessage)
			
			sChar = Mid(sMessage, iPos, 1)
			
			' Each "_" becomes a line break followed by a space. The space makes the break a split
			' point for the wrapping loop below, so "A_B" becomes "A", CRLF, " B".
			If sChar = "_" Then
				sTemp = sTemp & vbCrLf & " "
			Else
				sTemp = sTemp & sChar
			End If
		Next iPos
		sMessage = sTemp
		
		iPos = 1
		Me.lblMessageText.Text = vbNullString
		' Appends one space-terminated word at a time. The loop ends once no space remains and the
		' final piece has been appended. An empty message appends nothing and exits on the first
		' pass.
		Do While iPos
			iPos = InStr(sMessage, " ")
			If iPos = 0 Then
				sLine = sMessage
			Else
				sLine = Mid(sMessage, 1, iPos)
				
				sMessage = Mid(sMessage, iPos + 1)
			End If
			Me.lblMessageText.Text = Me.lblMessageText.Text & sLine
			
			' Compares the label's width with the form's, both multiplied by 15, against the
			' margin. A form 300 wide allows up to 4500 - 150 - 50 = 4300, so a label about 286
			' wide. The check only acts if the label's width follows its text.
			If 15 * Me.lblMessageText.Width > 15 * Me.Width - CONTROL_OFFSET - 50 Then 
                ' On overflow, the word just added is removed, the line is closed with CRLF and
                ' moved to sWrapped, and the removed word starts the next line.
                Me.lblMessageText.Text = Microsoft.VisualBasic.Left(Me.lblMessageText.Text, Len(Me.lblMessageText.Text) - Len(sLine)) & vbCrLf
				sWrapped = sWrapped & Me.lblMessageText.Text
				
				Me.lblMessageText.Text = ""
				If iPos = 0 Then
					Me.lblMessageText.Text = Me.lblMessageText.Text & sMessage
				Else
					Me.lblMessageText.Text = Me.lblMessageText.Text & sLine
				End If
			End If
		Loop 
		' Finished lines come first, followed by the last, still-open line.
		Me.lblMessageText.Text = sWrapped & Me.lblMessageText.Text
		
		
		If sLink = "" Then
			' Buttons go 10 units below the message, or below the link when one is given.
			ucPicBtnOK.Top = lblMessageText.Top + lblMessageText.Height + 10
			ucPicBtnCancel.Top = ucPicBtnOK.Top
		Else
			Me.URLLink.Text = sLink
			Me.URLLink.URL = sLink
			Me.URLLink.Top = lblMessageText.Top + lblMessageText.Height + 10
			Me.URLLink.Left = lblMessageText.Left
			ucPicBtnOK.Top = Me.URLLink.Top + Me.URLLink.Height + 10
			ucPicBtnCancel.Top = ucPicBtnOK.Top
		End If
		
		' The form ends 10 units below the OK button.
		Me.Height = ucPicBtnOK.Top + ucPicBtnOK.Height + 10
		
		If sLink = "" Then
			Me.Width = ucPicBtnCancel.Left + ucPicBtnCancel.Width + 30
		Else
			' TextWidth is compared with 15 times the label width. When the link is wider than the
			' message, the form is sized to the link plus 30 instead of to the Cancel button's
			' right edge.
			If Me.URLLink.TextWidth > 15 * lblMessageText.Width Then
				Me.Width = Me.URLLink.Width + 30
			Else
				Me.Width = ucPicBtnCancel.Left + ucPicBtnCancel.Width + 10
			End If
		End If
		
		lblTitle.Width = Me.Width
		
	End Sub
	
	''' <summary>
	''' lblTitle matches no button name, so moving over the bare form restores every button to its
	''' normal image.
	''' </summary>
	Private Sub frmSimpleMessage_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		SetButtonHilit(lblTitle)
	End Sub
	
	''' <summary>
	''' Releases each picture button through FreeMemory. Cancel is written back exactly as read, so
	''' the close proceeds.
	''' </summary>
	Private Sub frmSimpleMessage_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
		ucPicBtn3rd.FreeMemory()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtFocus_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFocus.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Keys.Return and Keys.Escape have the same values as the ASCII codes 13 and 27. Enter
		' triggers OK only when OK is visible. Escape triggers Cancel, or OK when Cancel is
		' hidden.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			If ucPicBtnOK.Visible Then
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
				Return
			End If
		End If
		If KeyAscii = System.Windows.Forms.Keys.Escape Then
			If ucPicBtnCancel.Visible Then
				ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)
			Else
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
    ''' <summary>
    ''' Unlike OK and Cancel, this handler leaves the form open and only records the index and
    ''' raises the event.
    ''' </summary>
    Private Sub ucPicBtn3rd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtn3rd.Click
        m_ClickedButtonIndex = 2
        RaiseEvent ButtonPressed(2)
    End Sub
	
	Private Sub ucPicBtn3rd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtn3rd.MouseMove
		SetButtonHilit(ucPicBtn3rd)
	End Sub
	
    ''' <summary>
    ''' The form is closed or hidden before the index is set and ButtonPressed(1) is raised.
    ''' </summary>
    Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
        If Modal Then Close() Else Hide()
        m_ClickedButtonIndex = 1
        RaiseEvent ButtonPressed(1)
    End Sub
	
	Private Sub ucPicBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.MouseMove
		SetButtonHilit(ucPicBtnCancel)
	End Sub
	
    Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
        ' The form is closed (hidden when shown modelessly) and the index is set before the event
        ' is raised, so handlers see both.
        If Modal Then Close() Else Hide()
        m_ClickedButtonIndex = 0
        RaiseEvent ButtonPressed(0)
    End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' MouseButtons.Left is &H100000, so integer division yields 1 exactly for the left button,
		' and the position is recorded only then.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = 1 Then
			MOVE_OFFSET_X = X 'Record where we are on the form
			MOVE_OFFSET_Y = Y 'Record where we are on the form
		End If
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = 1 Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' The cursor offset from the mouse-down point, divided back by 15, is added to
				' Left and Top. Only X and Y are applied, so the size is unchanged, and a
				' maximized or minimized form does not move.
				Me.SetBounds(Me.Left + (X - MOVE_OFFSET_X) / 15, Me.Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			End If
		End If
	End Sub
	
	
	''' <summary>
	''' First resets every other button, then gives the named one image index 1. The image set is
	''' chosen by lButtonCount, 1000 for three buttons and 1500 otherwise, matching the widths
	''' passed to SetButtonProperties.
	''' </summary>
	Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
		
		' turn off controls other than cHiLitControl
		UnhilitControls(cHilitControl.Name)
        If (lButtonCount = 3) Then

            Select Case cHilitControl.Name

                Case "ucPicBtnOK"

                    ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image

                Case "ucPicBtnCancel"

                    ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image

                Case "ucPicBtn3rd"

                    ucPicBtn3rd.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image

            End Select
        Else
            Select Case cHilitControl.Name
                Case "ucPicBtnOK"
                    ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                Case "ucPicBtnCancel"
                    ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
            End Select
        End If
    End Sub
	
	''' <summary>
	''' Restores image index 0 on every button whose name differs from name_Renamed. The third
	''' button is only touched in the three-button layout.
	''' </summary>
	Public Sub UnhilitControls(ByVal name_Renamed As String)
        If lButtonCount = 3 Then
            '3 button frame
            If (name_Renamed <> "ucPicBtnOK") Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If (name_Renamed <> "ucPicBtnCancel") Then ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If (name_Renamed <> "ucPicBtn3rd") Then ucPicBtn3rd.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        Else
            '2 button frame
            Try
                If (name_Renamed <> "ucPicBtnOK") Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
                If (name_Renamed <> "ucPicBtnCancel") Then ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            Catch ex As Exception
                ' Used when reading the 1500 images throws. Both buttons except the named one then
                ' receive the 1250 images.
                If (name_Renamed <> "ucPicBtnOK") Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1250(0).Image
                If (name_Renamed <> "ucPicBtnCancel") Then ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1250(0).Image
            End Try
        End If
	End Sub
	
	
	Private Sub ucPicBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.MouseMove
		SetButtonHilit(ucPicBtnOK)
	End Sub
End Class
