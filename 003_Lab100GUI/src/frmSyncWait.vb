Option Strict Off
Option Explicit On

Partial Friend Class frmSyncWait
    Inherits System.Windows.Forms.Form

    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single
    ''' <summary>
    ''' Twips. This form converts pixels to twips by multiplying by 15 and back by dividing by 15.
    ''' </summary>
    Const CONTROL_OFFSET As Short = 150 'twips (150/1440 = 0.10 inches)

    Private bCaptionsSet As Boolean
    Dim m_sTitleCaption As String
    Public m_modal As Boolean

    ''' <summary>
    ''' ByRef, so a handler can change iButtonID, but the click handler never reads it back.
    ''' </summary>
    Public Event ButtonPressed(ByRef iButtonID As Short)

    Private Sub frmSyncWait_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Form background color
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        With lblMessageText
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)

            'It seems that a second VB instance called from .net code has a font name changed to 'MS Sans Serif'
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        End With

        With lblTitle
            ' Keeps the default title when SetTitleCaption was not called before loading.
            If m_sTitleCaption = vbNullString Then
                .Text = "Lab 100"
            Else
                .Text = m_sTitleCaption
            End If
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
            'It sees that a second VB instance called from .net code has a font name changed to 'MS Sans Serif'
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
        End With

        ' Set by SetButtonCaption, so a caption given before the form loads is not replaced by the
        ' translated default.
        If bCaptionsSet = False Then
            ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
            'In case of a second VB instance called from .net code
            'the font remains set by the 1st one
            ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
            SetButtonProperties(ucPicBtnCancel, 1500)
        End If
    End Sub

	''' <summary>
	''' Takes twips. For example, 1500 twips puts the form at 100 pixels.
	''' </summary>
	Public Sub SetWinPosition(ByRef lPosLeft As Integer, ByRef lPosTop As Integer)
		Me.Left = CInt(lPosLeft / 15)
		Me.Top = CInt(lPosTop / 15)
	End Sub
	
	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		
		m_sTitleCaption = sTitleCaption
		lblTitle.Text = m_sTitleCaption

	End Sub
	
	Public Sub SetButtonCaption(ByRef sButtonCaption As String)
		
		ucPicBtnCancel.Caption = sButtonCaption
		SetButtonProperties(ucPicBtnCancel, 1500)

		bCaptionsSet = True
	End Sub
	
	''' <summary>
	''' The caller's string is overwritten, because sMessage is ByRef and is reassigned and consumed
	''' below.
	''' </summary>
	Public Sub SetMessage(ByRef sMessage As String)
		Dim iCntr As Integer
		Dim iPosition As Integer
		Dim sWordMsg As String
		Dim sCurChar As String

		'replace _ by newlines
		For iCntr = 1 To Len(sMessage)
			sCurChar = Mid(sMessage, iCntr, 1)
			If sCurChar = "_" Then
				' The space after the line break makes it a word boundary for the wrapping loop
				' below.
				sWordMsg = sWordMsg & vbCrLf & " "
			Else
				sWordMsg = sWordMsg & sCurChar
			End If
		Next 
		sMessage = sWordMsg
		
		iPosition = 1
		' The label auto-sizes, so its Width grows with each appended word. A word that exceeds
		' the form width minus 200 twips goes to a new line. For a 300 pixel form that is 4500 -
		' 200 = 4300 twips, about 286 pixels.
		lblMessageText.Text = vbNullString
		'Loop until the end of sMessage
		Do While iPosition <> 0
			'Find next space
			iPosition = InStr(sMessage, " ")
			If iPosition = 0 Then
				'Last word reached
				sWordMsg = sMessage
			Else
				'Isolate the first word up to and including the space.
				sWordMsg = Mid(sMessage, 1, iPosition)
				'Make sMessage equal to what's left after the isolated word
				sMessage = Mid(sMessage, iPosition + 1)
			End If
			'Add the isolated word (and space) to the label caption
			lblMessageText.Text = lblMessageText.Text & sWordMsg
			'check its size to see if text fits in one line
			'50 twips =  <Message border> + <Message box text left setting> ie. all
			'the non-label pieces that overhang the label caption length
			If lblMessageText.Width * 15 > (Me.Width * 15) - CONTROL_OFFSET - 50 Then
				'Drop the last word
				lblMessageText.Text = Strings.Left(lblMessageText.Text, Len(lblMessageText.Text) - Len(sWordMsg)) & vbCrLf
				'make the message box larger to drop the last word to a new line
				If iPosition = 0 Then
					lblMessageText.Text = lblMessageText.Text & sMessage
				Else
					lblMessageText.Text = lblMessageText.Text & sWordMsg
				End If
			End If
		Loop 
		' The form is resized to the text afterwards, so a later call wraps against this new
		' width. The button sits 30 pixels below the label, centred.
		Me.Width = CInt(lblMessageText.Width + 60.0)
		ucPicBtnCancel.Top = CInt(lblMessageText.Top + lblMessageText.Height + 30.0)
		ucPicBtnCancel.Left = CInt(Me.Width / 2 - ucPicBtnCancel.Width / 2)
		lblTitle.Width = Me.Width
	End Sub
	
	Private Sub frmSyncWait_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Passing the title un-highlights the button.
        SetButtonHilit(Me.lblTitle)
	End Sub

    Private Sub frmSyncWait_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' The close is never cancelled here; Cancel is written back unchanged.
        ucPicBtnCancel.FreeMemory()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
        Dim iButtonID As Short

        ' When modal, the handler decides what happens; only the non-modal form closes itself.
        If m_modal = True Then
            iButtonID = 0

            RaiseEvent ButtonPressed(iButtonID)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub ucPicBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.MouseMove
        SetButtonHilit(ucPicBtnCancel)
    End Sub

    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        ' MouseButtons.Left is &H100000, so only the left button gives 1.
        Dim Index As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15
		
		If Index = 1 Then
			' The grab point inside the title, so the form moves by the drag distance.
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Index As Short = eventArgs.Button \ &H100000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		
		If Index = 1 Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' Width and height of 0 are ignored; only X and Y are specified.
				SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
			End If
        End If
    End Sub

    Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
        Call UnhilitControls(cHilitControl.Name)

        Select Case cHilitControl.Name
            Case "ucPicBtnCancel"
                ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
        End Select
    End Sub

    ''' <summary>
    ''' Any name but the button's resets the button to its normal picture.
    ''' </summary>
    Sub UnhilitControls(ByVal name_Renamed As String)

        Select Case name_Renamed
            Case "ucPicBtnCancel"
            Case Else

                ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
        End Select
    End Sub
End Class
