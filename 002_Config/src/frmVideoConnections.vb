' Form for assigning UAP numbers to twelve VD2 connections, shown as twelve columns of four text
' boxes, each column with a check box. On load it clones the index-0 controls into control arrays,
' then fills the boxes from the lVideoConnectionID of the group members. OK validates the boxes
' and writes a connection ID back to every group member before closing. Closing the form by any
' path raises WindowHide.
Option Strict Off
Option Explicit On
Friend Class frmVideoConnections
	Inherits System.Windows.Forms.Form
	
	'Sets the location of frmVideoConnections
	Private Const OFFSET_X As Short = 800 'VB uses twips
	Private Const OFFSET_Y As Short = 400
	
	Public Event WindowHide()
	
	Private Sub ChVD_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChVD.CheckStateChanged
		' Text box indices are 12 * column + row, so column 2 uses boxes 24 to 27; checking a
		' column enables its four boxes.
		Dim Index As Short = ChVD.GetIndex(eventSender)
		Dim j As Integer
		For j = 0 To 3
			txtStudentId(12 * Index + j).Enabled = CBool(ChVD(Index).CheckState)
			If ChVD(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
				txtStudentId(12 * Index + j).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
			Else
				txtStudentId(12 * Index + j).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
			End If
		Next 
	End Sub
	
	Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
		If SaveVideoConnections = False Then Exit Sub
		' Reached only after a successful save, which clears this flag.
		modMain.UI.bUAPPortsSaved = False
		Me.Close()
	End Sub
	
	Private Sub frmVideoConnections_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Object
		Dim j As Integer
		
		' four UAPs per connection
		For j = 1 To 3
			txtStudentId.Load(j)
			With txtStudentId(j)
				' Dividing by 15 converts twips to pixels, so each row sits about 26.7 pixels
				' below the previous one.
				.Top = txtStudentId(0).Top + j * OFFSET_Y / 15
				.Left = txtStudentId(0).Left
				.Visible = True
			End With
		Next 
		
		For i = 1 To 11
			ChVD.Load(i)
			With ChVD(i)
				.Top = ChVD(0).Top
				' Columns are spaced 800 / 15, about 53.3 pixels apart.
				.Left = ChVD(0).Left + i * OFFSET_X / 15
				.Visible = True
			End With
			lblVD.Load(i)
			With lblVD(i)
				.Text = "VD2 #" & i + 1
				.Top = lblVD(0).Top
				.Left = lblVD(0).Left + i * OFFSET_X / 15
				.Visible = True
			End With
			For j = 0 To 3
				' Column 0 skips this loop, because its boxes 1 to 3 were loaded above and box 0
				' already exists.
				txtStudentId.Load(12 * i + j)
				With txtStudentId(12 * i + j)
					.Top = txtStudentId(0).Top + j * OFFSET_Y / 15
					.Left = txtStudentId(0).Left + i * OFFSET_X / 15
					.Visible = True
				End With
			Next 
		Next 
		
		cmbCancel.Text = "Cancel"
		cmbOK.Text = "OK"
		cmbOK.Top = cmbCancel.Top
		
		'Form background color
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		Me.Top = frmDigiLab.Top
		' Centers the form horizontally on the primary screen.
		Me.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width \ 2 - Me.Width \ 2
		With lblTitle
			.Width = Me.Width - 2
			'changing background color of the frmVideoConnections title
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
		End With
		setVideoConnections()
	End Sub
	
	Private Sub frmVideoConnections_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		'UPGRADE_NOTE: Form event frmVideoConnections.QueryUnload was upgraded to frmVideoConnections.FormClosing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		RaiseEvent WindowHide()
		' The copied value is written back unchanged, so closing is never cancelled here.
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub setVideoConnections()
		Dim cMember As clsStudent
		Dim arrVideoConnections(11, 3) As Object
		Dim iRow As Object
		Dim iCount As Integer
		
		For Each cMember In modMain.GROUP.cGroupMembers
			' Each ID from 1 to 48 maps to a column and a row, e.g. ID 7 gives iRow 1, iCount 2
			' and box 14. The box shows lStudentID + 1, and any ID outside this range is reset to
			' 0.
			If cMember.lVideoConnectionID > 0 And cMember.lVideoConnectionID <= 48 Then
				iRow = (cMember.lVideoConnectionID - 1) \ 4
				iCount = cMember.lVideoConnectionID - 1 - 4 * iRow
				txtStudentId(12 * iRow + iCount).Text = CStr(cMember.lStudentID + 1)
				ChVD(iRow).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				cMember.lVideoConnectionID = 0
			End If
		Next 
	End Sub
	
	Private Function SaveVideoConnections() As Boolean
		
		Dim Index As Object
		Dim i As Integer
		Dim s As String
		Dim UapNumber As Integer
		' The array is indexed by zero-based UAP number, and 0 means no connection.
		Dim Vd2ConnectionValue(modMain.GROUP.cGroupMembers.Count) As Integer
		
		For Index = 0 To 11
			
			'Retrieve the UAP number from VD2 connection
			If ChVD(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
				For i = 0 To 3
					s = txtStudentId(12 * Index + i).Text
					If s <> vbNullString Then
						' Box values are one-based, so "5" gives UAP 4. Non-numeric text gives Val
						' 0, which becomes -1 and is rejected below.
						UapNumber = CInt(Val(s) - 1)
						If UapNumber < 0 Or UapNumber >= modMain.GROUP.cGroupMembers.Count Then
							MsgBox("The UAP number is invalid!" & vbCrLf & "Correct UAP number before closing!", MsgBoxStyle.Information, "Lab 100 Configuration")
							txtStudentId(12 * Index + i).Focus()
							SaveVideoConnections = False
							Exit Function
						End If
						
						' Stored values are always at least 1, so any nonzero entry means the UAP
						' is already assigned.
						If Vd2ConnectionValue(UapNumber) > 0 Then
							MsgBox("Only one VD connection is available for one UAP number!" & vbCrLf & "Correct UAP number before closing!", MsgBoxStyle.Information, "Lab 100 Configuration")
							txtStudentId(12 * Index + i).Focus()
							SaveVideoConnections = False
							Exit Function
						End If
						
						' Reverses the mapping used on load: column 1, row 2 gives 7.
						Vd2ConnectionValue(UapNumber) = 4 * Index + i + 1
					End If
				Next 
			End If
		Next Index
		
		' Update the VD2 connection of each group member
		For i = 1 To modMain.GROUP.cGroupMembers.Count
			' Members are read by collection position starting at 1. Members with no box entry get
			' 0.
			modMain.GROUP.cGroupMembers.Item(i).lVideoConnectionID = Vd2ConnectionValue(i - 1)
		Next 
		SaveVideoConnections = True
	End Function
End Class
