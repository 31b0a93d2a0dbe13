' Scrolls child controls vertically, with VScroll1 held at full height against the right edge.
' Resizing places the bar and sets a provisional range. When a scroll ends, VScroll1_Change finds
' the tallest child, sets the range from it, and moves every child but the first up in proportion
' to the thumb. m_Height is shared by both layout routines and only grows.
Option Strict Off
Option Explicit On
Friend Class ctrScroll
	Private m_PrevScrollValue As Integer
	Private m_diff As Integer
	Private m_top As Integer
	Private m_bottom As Integer
	Dim m_Height As Integer
	
	Private Sub ctrScroll_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		VScroll1.Top = 0
		VScroll1.Left = Me.Width - VScroll1.Width
		VScroll1.Height = Me.Height
		' The highest value a user can reach is Maximum - LargeChange + 1, so this gives a range
		' of 0 to 1000.
		VScroll1.Maximum = 1000 + VScroll1.LargeChange - 1
		
	End Sub
	Private Sub UserControl_Show()
		
		Dim tempCont As Object
		
		m_diff = 0
		
		For	Each tempCont In Me.Controls
			If tempCont.Height > m_Height Then
				m_Height = tempCont.Height
			End If
		Next tempCont
		VScroll1.Maximum = m_Height + VScroll1.LargeChange - 1
		If m_Height > 0 Then
			For	Each tempCont In Me.Controls
				If m_Height < 15 * Me.Height Then
					tempCont.Top = - (m_Height / (VScroll1.Maximum - VScroll1.LargeChange + 1) * VScroll1.Value)
				Else
					tempCont.Top = - (CDbl(m_Height - 15 * Me.Height) / (VScroll1.Maximum - VScroll1.LargeChange + 1) * VScroll1.Value)
				End If
			Next tempCont
		End If
		
	End Sub
	''' <summary>
	''' For example, with a tallest child of 3000, control height 1000 and LargeChange 10, Maximum
	''' is 3009 and the divisor is 3000. Value 1500 sets Top to -(2000/3000*1500) = -1000, and value
	''' 3000 sets it to -2000, putting the tallest child's bottom at the control's bottom.
	''' </summary>
	Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
		
		Dim tempCont As Object
		Dim tempCnt As Integer
		
		m_diff = 0
		tempCnt = 0
		For	Each tempCont In Me.Controls
			If tempCnt > 0 And tempCont.Height > m_Height Then
				m_Height = tempCont.Height
			End If
			tempCnt = tempCnt + 1
		Next tempCont
		VScroll1.Maximum = m_Height + VScroll1.LargeChange - 1
		If m_Height > 0 Then
			tempCnt = 0
			For	Each tempCont In Me.Controls
				If tempCnt > 0 Then
					If m_Height < 15 * Me.Height Then
						tempCont.Top = - ((m_Height - Me.Height) / (VScroll1.Maximum - VScroll1.LargeChange + 1) * newScrollValue)
					Else
						tempCont.Top = - ((m_Height - Me.Height) / (VScroll1.Maximum - VScroll1.LargeChange + 1) * newScrollValue)
					End If
				End If
				tempCnt = tempCnt + 1
			Next tempCont
		End If
		
	End Sub
	Public WriteOnly Property BackGround() As Object
		Set(ByVal Value As Object)
			
			Me.BackColor = System.Drawing.ColorTranslator.FromOle(Value)
			
		End Set
	End Property
	Public WriteOnly Property SmallChange() As Object
		Set(ByVal Value As Object)
			
			VScroll1.SmallChange = Value
			
		End Set
	End Property
	
	Public WriteOnly Property LargeChange() As Object
		Set(ByVal Value As Object)
			
			Dim tempLargeChange As Short
			
			tempLargeChange = Value
			' Keeps the reachable maximum fixed: Maximum 1009 with LargeChange 10 becomes 1049 for
			' a LargeChange of 50.
			VScroll1.Maximum = VScroll1.Maximum + tempLargeChange - VScroll1.LargeChange
			VScroll1.LargeChange = tempLargeChange
			
		End Set
	End Property
	
	Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
		Dim eventEndScroll As Boolean = eventArgs.Type = System.Windows.Forms.ScrollEventType.EndScroll
		
		' Children are repositioned once when the drag ends, not on each intermediate value.
		If eventEndScroll Then
			VScroll1_Change(eventArgs.NewValue)
		End If
	End Sub
End Class
