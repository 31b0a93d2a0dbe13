Option Strict Off
Option Explicit On

Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Point inside the pressed control where the left button went down; picSplash_MouseMove
	''' subtracts it from later cursor positions to get how far to shift the form.
	''' </summary>
	Dim MOVE_OFFSET_X, MOVE_OFFSET_Y As Integer
	
	Private Sub Form_Initialize_Renamed()
		
		smGetVDVersion()
		System.Windows.Forms.Application.DoEvents()
		
	End Sub
	
	
	''' <summary>
	''' Divides by 3600 and rounds with Math.Round, which rounds halves to even, then appends the
	''' translated unit text 10741. Example: 2000 gives 0.56, shown as 1; 1800 gives exactly 0.5,
	''' shown as 0; 5400 gives 1.5, shown as 2.
	''' </summary>
	Private Function formatTime(ByRef timeInSec As Long) As String
		formatTime = System.Math.Round(timeInSec / 3600) & " " & TRANSLATION.text(10741, ":Ore")
	End Function
	
	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim NumOfMinutes As Integer
		Dim Formatted As String
		Dim Drv As Scripting.Drive
		Dim Folder As Scripting.Folder
		Dim sTotal As String
		Dim sAvail As String
		Dim lTotal, lAvail As Long
		Dim FSO As Scripting.FileSystemObject
		FSO = New Scripting.FileSystemObject
		' Clears any leftover VB error state before the work below; it is checked and cleared
		' again at the end of the handler.
		Err.Clear()
		
		txtVersions.Refresh()
		
		smGetVDVersion()
		System.Windows.Forms.Application.DoEvents()
		If MSU.Exists Then
			NumOfMinutes = GROUP.cGroupMembers.Count * MSU.MaxRecordTime * 60 'This is how much a single room will use
			If bSTSMode Then NumOfMinutes = NumOfMinutes * 2 'and for both rooms when in STS mode
			
			Try
				' Both lookups throw if the path is missing, so a missing temp folder sends the
				' drive figures to the fallback text even when the drive itself is reachable.
				Drv = FSO.GetFolder(MSU.Drive).Drive
				Folder = FSO.GetFolder(MSU.Drive & MSU.TempPath)
				' Sizes are converted to Long and integer-divided by 64000 before formatting.
				' Example: 230,400,000 bytes gives 3600, which formatTime shows as 1.
				lTotal = CLng(Drv.TotalSize) \ 64000
				lAvail = CLng(Drv.AvailableSpace) \ 64000
				' Negative results are clamped to zero, so formatTime never receives a negative
				' count.
				If lTotal < 0 Then lTotal = 0
				If lAvail < 0 Then lAvail = 0
				sTotal = formatTime(lTotal)
				sAvail = formatTime(lAvail)
			Catch ex As System.Exception
				lTotal = 0
				lAvail = 0
				sTotal = "Can't access MSU"
				sAvail = "Can't access MSU"
			End Try
		End If
		' Sizes the form to the splash picture and then centres it on the primary screen. Example:
		' screen width 1920 and form width 600 give Left = 960 - 300 = 660.
		Me.Height = picSplash.Height
		Me.Width = picSplash.Width
		Me.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width \ 2 - Me.Width \ 2
		Me.Top = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height \ 2 - Me.Height \ 2
		With txtVersions
			' Uses an 8-point font built from the current language font and character set, so
			' translated text renders in the right script.
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(LANGUAGE.CurrentCharSet, Byte))
			' Builds the text one line at a time, with a tab between each label and its value; the
			' leading line break leaves a blank first line.
			.Text = vbCrLf
			.Text = .Text & vbTab & "System Connection Unit" & vbTab & CU.AppVersion & vbCrLf
			.Text = .Text & vbTab & "Teacher User Audio Panel" & vbTab & UAP.AppVersion & vbCrLf
			.Text = .Text & vbTab & "VD" & vbTab & UI.sVDVersion & vbCrLf
			.Text = .Text & vbTab & "Media Storage Unit" & vbTab & vbTab & MSU.AppVersion & vbCrLf
			' sTotal and sAvail are only assigned when MSU.Exists is true, so they are read only
			' under the same condition.
			If MSU.Exists Then
				.Text = .Text & vbCrLf & vbTab & TRANSLATION.text(11134) & ":" & vbTab & vbTab & sTotal & vbCrLf
				.Text = .Text & vbTab & TRANSLATION.text(11135) & ":" & vbTab & vbTab & sAvail
				.Text = .Text & vbTab & vbTab & vbTab & TRANSLATION.text(10740, ":Accesa") & ":" & vbTab & vbTab & MSU.lPowerOnTime & " " & TRANSLATION.text(10741) & vbCrLf
				.Text = .Text & vbTab & TRANSLATION.text(10742, ":Connessa") & ":" & vbTab & MSU.lEliceConnectedTime & " " & TRANSLATION.text(10741) & vbCrLf
			End If
			.Enabled = False 'Disable text editing
		End With
		' Each button gets the language font and then SetButtonProperties. OK uses 1000, matching
		' the imgBtn1000 images its hover handler uses; the other three use 2000, matching
		' imgBtn2000.
		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnOK.Caption = TRANSLATION.text(10621)
		ucPicBtnWebSite.FontName = LANGUAGE.CurrentFont
		SetButtonProperties(ucPicBtnWebSite, 2000)
		ucPicBtnWebSite.Caption = TRANSLATION.text(10776)
		ucPicBtnUserCom.FontName = LANGUAGE.CurrentFont
		SetButtonProperties(ucPicBtnUserCom, 2000)
		ucPicBtnUserCom.Caption = TRANSLATION.text(11338, "The LanguagePoint")
		ucPicBtnLicense.FontName = LANGUAGE.CurrentFont
		SetButtonProperties(ucPicBtnLicense, 2000)
		ucPicBtnLicense.Caption = TRANSLATION.text(10763)
		
		lblISBN.Text = "ISBN 952-5434-04-4"
		' Operating mode 0 shows translated text 11329; any other mode shows the licensed user
		' name from modLicense.
		If UI.lOperMode = 0 Then
			lblLicenseHolder.Text = TRANSLATION.text(11329)
		Else
			lblLicenseHolder.Text = modLicense.UserName
		End If
		
		' Major and minor numbers come from the running assembly's version information.
		lblVersion.Text = "PRIDELIO Lab 100 - Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
		' The placeholder year is replaced with the current year each time the form loads.
		lblTradeMark1.Text = "Copyright © PRIDELIO Corporation 2001-xxxx. All rights reserved.".Replace("xxxx", Now.Year.ToString)
		lblTradeMark2.Text = "PRIDELIO is a registered trademark of PRIDELIO Corporation."
		lblMSCopyright1.Text = "Portions utilize  Microsoft Windows Media Technologies."
		lblMSCopyright2.Text = "Copyright © 1999-2002 Microsoft Corporation. All Rights Reserved."
		
		
		' Clears any error state the VB runtime may have set during loading, so it is not left for
		' later code.
		If Err.Number <> 0 Then Err.Clear()
	End Sub
	
	Private Sub picSplash_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSplash.MouseDown
		' Only the left button records a press point, so a right-button press cannot start a drag.
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub
	
	Private Sub picSplash_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSplash.MouseMove
		' Any movement over the background resets all four buttons to their normal image (index
		' 0), which removes a hover image left behind when the cursor leaves a button.
		ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
		ucPicBtnWebSite.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
		ucPicBtnUserCom.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
		ucPicBtnLicense.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' Moves the form by the cursor's offset from the press point. Example: pressed at
				' (50,20) and now at (60,25), the form moves by +10, +5. Only X and Y are applied,
				' so the zero width and height are ignored.
				Me.SetBounds(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			End If
		End If
	End Sub
	
	''' <summary>
	''' The labels sit on the splash picture, so their events are rebuilt with the label's own
	''' coordinates and passed to the picSplash handlers. Press and move come from the same label,
	''' so the offset stays consistent.
	''' </summary>
	Private Sub lblISBN_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblISBN.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblISBN_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblISBN.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblLicenseHolder_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLicenseHolder.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblLicenseHolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLicenseHolder.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblTradeMark1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTradeMark1.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblTradeMark1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTradeMark1.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblTradeMark2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTradeMark2.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblTradeMark2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTradeMark2.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblVersion_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblVersion.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblVersion_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblVersion.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblMSCopyright1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMSCopyright1.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblMSCopyright1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMSCopyright1.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblMSCopyright2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMSCopyright2.MouseDown
		picSplash_MouseDown(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	Private Sub lblMSCopyright2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMSCopyright2.MouseMove
		picSplash_MouseMove(picSplash, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X, eventArgs.Y, 0))
	End Sub
	
	''' <summary>
	''' Resets the button images like picSplash_MouseMove does, but starts no drag.
	''' </summary>
	Private Sub txtVersions_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtVersions.MouseMove
		ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
		ucPicBtnWebSite.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
		ucPicBtnUserCom.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
		ucPicBtnLicense.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
	End Sub
	
	Private Sub ucPicBtnLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnLicense.Click
		Dim frmLic As New frmLicense
		' Centres the licence dialog over this form. Example: Left 660, Width 600 and dialog width
		' 400 give 660 + 100 = 760.
		frmLic.Left = Me.Left + (Me.Width - frmLic.Width) \ 2
		frmLic.Top = Me.Top + (Me.Height - frmLic.Height) \ 2
		' ShowDialog blocks until the dialog is dismissed; Close and the cleared reference then
		' release it.
		frmLic.ShowDialog(Me)
		frmLic.Close()
		frmLic = Nothing
	End Sub
	
	Private Sub ucPicBtnLicense_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnLicense.MouseMove
		' Shows the hover image (index 1) only while ButtonState is false, which leaves the
		' pressed appearance alone.
		If Not ucPicBtnLicense.ButtonState Then ucPicBtnLicense.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
	End Sub
	
	Private Sub ucPicBtnUserCom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnUserCom.Click
		Call StartNewProcess(ProcessItem.LanguagePoint)
	End Sub
	
	Private Sub ucPicBtnUserCom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnUserCom.MouseMove
		If Not ucPicBtnUserCom.ButtonState Then ucPicBtnUserCom.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
	End Sub
	
	Private Sub ucPicBtnWebSite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnWebSite.Click
		Call StartNewProcess(ProcessItem.PridelioWeb)
	End Sub
	
	Private Sub ucPicBtnWebSite_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnWebSite.MouseMove
		If Not ucPicBtnWebSite.ButtonState Then ucPicBtnWebSite.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
	End Sub
	
	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		' Closing the form is the OK button's only action.
		Me.Close()
	End Sub
	
	Private Sub ucPicBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.MouseMove
		If Not ucPicBtnOK.ButtonState Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
	End Sub
End Class
