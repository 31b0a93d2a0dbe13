' Runs a small dialog that adds, removes or modifies one grade scale held by frmGrade. The caller
' sets lAction (0, 1 or 2) and lGradetype before showing it. Load fills the two text boxes from
' frmGrade except when adding, locks them when removing, then styles and captions the controls. OK
' packs the label lines into one tab-separated string and passes it to the matching frmGrade
' method. After the form closes, the caller reads bCancel, which is True after Cancel or when that
' method returns False.
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmGradeScale
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' These three values are the only ones lAction is tested against in Load, OK and SetCaptions.
	''' </summary>
	Private Const ADD_Renamed As Short = 0
	Private Const REMOVE As Short = 1
	Private Const MODIFY As Short = 2
	
	''' <summary>
	''' Holds the point, in twips (15 per pixel), where a left-button drag on the title label
	''' started.
	''' </summary>
	Dim MOVE_OFFSET_X As Single
	Dim MOVE_OFFSET_Y As Single
	
	Public lGradetype As Integer
	Public lAction As Integer
	Public bCancel As Boolean
	

    Private Sub frmGradeScale_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        '----------------------------------------------------
        'Set the box with the input data depending on user's choice
        If lAction = ADD_Renamed Then
            ' Adding starts from empty boxes; remove and modify show the existing scale for
            ' lGradetype.
            txtGradeMenuLabel.Text = Nothing
            txtGradeLabels.Text = Nothing
        Else
            txtGradeMenuLabel.Text = My.Forms.frmGrade(lGradetype)
            txtGradeLabels.Text = frmGrade.GradeLabels(lGradetype)
        End If

        If lAction = REMOVE Then
            txtGradeLabels.Enabled = False
            txtGradeMenuLabel.Enabled = False
        Else
            txtGradeLabels.Enabled = True
            txtGradeMenuLabel.Enabled = True
        End If

        '----------------------------------------------
        'Set the form looks, titles, buttons
        lblTitle.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))

        ' One pixel wider than the form, so the title bar strip reaches the right edge.
        lblTitle.Width = Me.Width + 1

        txtGradeLabels.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        txtGradeLabels.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

        txtGradeMenuLabel.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        txtGradeMenuLabel.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

        SetButtonProperties(ucBtnOk, 1500)
        SetButtonProperties(ucBtnClancel, 1500)


        '----------------------------------------------
        SetCaptions()

    End Sub

    Private Sub frmGradeScale_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        UnhilitControls()
    End Sub

    Private Sub frmGradeScale_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '----------------------------------------------
        'Free the button resources
        ucBtnOk.FreeMemory()
        ' Runs on every close, including after OK, Cancel or any other close.
        ucBtnClancel.FreeMemory()
    End Sub

    Private Sub ucBtnClancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClancel.Click
        ' bCancel is set before closing so the caller sees it once ShowDialog or Show returns.
        bCancel = True : Me.Close()
    End Sub

    Private Sub ucBtnClancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClancel.MouseMove
        SetButtonHilit(ucBtnClancel)
    End Sub


    Private Sub ucBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOk.Click
        '----------------------------------------------------
        'Add/Remove the scale
        Dim sValue As String
        ' Collapses runs of blank lines by repeated replacement, e.g. "A", "", "", "B" joins to A
        ' CRLF CRLF CRLF B, which becomes A CRLF B. A blank first or last line still leaves one
        ' CRLF at that end.
        sValue = Join(txtGradeLabels.Lines, vbCrLf)
        'delete empty lines
        Do While InStr(sValue, vbCrLf & vbCrLf) <> 0
            sValue = Replace(sValue, vbCrLf & vbCrLf, vbCrLf)
        Loop
        ' Each remaining line break becomes a tab, so the example above is stored as A tab B.
        sValue = Replace(sValue, vbCrLf, Chr(9))

        Select Case lAction
            Case ADD_Renamed
                ' The parentheses pass the text as a value, so a ByRef parameter cannot write back
                ' into the TextBox.
                Me.bCancel = Not frmGrade.AddGradeScale((txtGradeMenuLabel.Text), sValue, lGradetype)

            Case REMOVE
                Me.bCancel = Not frmGrade.RemoveGradeScale(lGradetype)

            Case MODIFY
                Me.bCancel = Not frmGrade.UpdateGradeScale((txtGradeMenuLabel.Text), sValue, lGradetype)
        End Select

        Me.Close()

    End Sub

    Private Sub ucBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOk.MouseMove
        SetButtonHilit(ucBtnOk)
    End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		
		' MouseButtons.Left is &H100000 and Right is &H200000, so integer division maps them to
		' the VB6 codes 1 and 2.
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
		
		SetButtonHilit(lblTitle)
		
		If Button = VB6.MouseButtonConstants.LeftButton And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Moves the form by the drag distance converted back to pixels, e.g. press at 10 px
			' (150 twips), move to 14 px (210 twips), gives Left + 60 / 15 = Left + 4. This
			' happens only in Normal window state.
			Call SetBounds(CInt(Me.Left + ((X) - MOVE_OFFSET_X) / 15), CInt(Me.Top + ((Y) - MOVE_OFFSET_Y) / 15), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
		End If
	End Sub
	
	Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
		
		'----------------------------------------------
		' Hilit the specified button
		 
		UnhilitControls()
		 
		' All buttons are reset first, then the named one gets image 1. Other controls, such as
		' lblTitle, match no case, so they only clear the highlight.
		Select Case cHilitControl.Name
			Case "ucBtnOk"
                ucBtnOk.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
			Case "ucBtnClancel"
                ucBtnClancel.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
		End Select
		
	End Sub

    Public Sub UnhilitControls()
        ucBtnOk.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        ucBtnClancel.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
    End Sub

    Public Sub SetCaptions()

        Dim lControl As Object
        For Each lControl In Me.Controls
            If TypeOf lControl Is System.Windows.Forms.TextBox Or TypeOf lControl Is System.Windows.Forms.Label Then
                ' Keeps each control's size and style but switches its font family to the current
                ' language font. The control is late bound through Object.
                lControl.Font = New Font(LANGUAGE.CurrentFont, CSng(lControl.font.size), CType(lControl.Font.Style, FontStyle))

            ElseIf TypeOf lControl Is Lab100PicButton Then
                lControl.FontName = LANGUAGE.CurrentFont
            End If
        Next lControl
        lControl = Nothing

        ' The title text id depends on lAction, so lAction must be set before the form loads.
        Select Case lAction
            Case ADD_Renamed
                lblTitle.Text = TRANSLATION.Text(11107, "")

            Case REMOVE
                lblTitle.Text = TRANSLATION.Text(11108, "")

            Case MODIFY
                lblTitle.Text = TRANSLATION.Text(11109, "")
        End Select
        lblMenuText.Text = TRANSLATION.Text(11110, "")
        lblGradeScaleText.Text = TRANSLATION.Text(11111, "")
        ucBtnOk.Caption = TRANSLATION.Text(10621, "")
        ucBtnClancel.Caption = TRANSLATION.Text(10522, "")

    End Sub


End Class
