' Lists the classroom's PC student seats in a list that a timer rebuilds from the group members
' while the window is open. Load sets the open flag, translates the captions, applies
' right-to-left layout when the UI asks for it, fills the list once and then starts the timer.
' Each tick rebuilds the whole list. Closing stops the timer, clears the flag and calls FreeMemory
' on the close button. Dragging the title label moves the window.
Option Strict Off
Option Explicit On

''' <summary>
''' The classroom management window (main menu): lists the seats that have a PC student, with
''' the computer's address and whether it is connected. It is modeless;
''' UI.bPCStudentControlWindowVisible is True while it is open, so the menu opens only one.
''' </summary>
Friend Class frmPcStudentControl
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Mouse position inside the title label at the last left-button press; dragging keeps this
	''' point under the mouse.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Private Sub frmPcStudentControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Set on Load, before the window shows, and cleared in FormClosed.
		UI.bPCStudentControlWindowVisible = True
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(11352, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		lvStudents.Columns(0).Text = TRANSLATION.text(10617, "")
		lvStudents.Columns(1).Text = "IP"
		lvStudents.Columns(2).Text = TRANSLATION.text(10713, "")
		ucPicBtnClose.FontName = LANGUAGE.CurrentFont
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		SetButtonProperties(ucPicBtnClose, 1000)
		If UI.bRightToLeft Then
			Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
			Me.RightToLeftLayout = True
		End If
		' Filled once here so the list is not empty until the timer's first tick.
		RefreshStudents()
		tmrRefresh.Enabled = True
	End Sub

	''' <summary>One row a PC student seat; the third column marks a lost connection.</summary>
	Private Sub RefreshStudents()
		Dim oItem As System.Windows.Forms.ListViewItem
		' BeginUpdate and EndUpdate hold off repainting while the list is cleared and refilled, so
		' a tick does not flash an empty list.
		lvStudents.BeginUpdate()
		lvStudents.Items.Clear()
		' Members whose IsPCStudent is False get no row, so there can be fewer rows than group
		' members.
		For Each oStud As clsStudent In GROUP.cGroupMembers
			If oStud.IsPCStudent Then
				oItem = lvStudents.Items.Add(oStud.sStudentName)
				' A seat with no PCStudent object still gets an empty address cell, so every row
				' has three cells.
				If oStud.PCStudent Is Nothing Then
					oItem.SubItems.Add("")
				Else
					' Appending "" turns a Nothing address into an empty string.
					oItem.SubItems.Add(oStud.PCStudent.my_ip & "")
				End If
				' The status cell is empty only when the seat is connected and has a PCStudent
				' object; if either is missing, it shows the same text as the column header.
				If oStud.bConnected And Not oStud.PCStudent Is Nothing Then
					oItem.SubItems.Add("")
				Else
					oItem.SubItems.Add(TRANSLATION.text(10713, ""))
				End If
			End If
		Next
		lvStudents.EndUpdate()
	End Sub

	Private Sub tmrRefresh_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRefresh.Tick
		RefreshStudents()
	End Sub

	Private Sub frmPcStudentControl_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' The timer is stopped first so no tick rebuilds the list of a window that is closing.
		tmrRefresh.Enabled = False
		UI.bPCStudentControlWindowVisible = False
		ucPicBtnClose.FreeMemory()
	End Sub

	Private Sub ucPicBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnClose.Click
		Me.Close()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Moves the window by how far the mouse is from the press point: a press at (10,5) and
			' the mouse now at (25,8) in the label move the window 15 right and 3 down.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
