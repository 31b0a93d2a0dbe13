' Shows a floating bar chart of how class members answered a quiz, with one column per answer plus
' a final column holding the members who have not answered yet. Set MemberCount, QUIZType and ID
' before AnswerCount, which builds the clsGraphColumn objects in m_cColumns and then calls
' LoadGraphics to create a shape, an X label and a percentage label for each column. RightAnswer
' works only after that, because it recolors those shapes and uses the highlight color that
' LoadGraphics sets. Each later answer goes through UpdateGraph, which moves one count between
' columns and resizes the affected shape and label. The column objects work in units 15 times the
' pixel coordinates of the controls, so values are multiplied or divided by 15 whenever they cross
' between the two.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmGraph
    Inherits System.Windows.Forms.Form
	
	Const OFFSET_X As Short = 100
	''' <summary>
	''' Horizontal gap between columns, in the column objects' units, which are 15 times pixels. It
	''' is used both in the width formula and, as 40 / 15, in the column spacing.
	''' </summary>
	Const CAP_X_NORMAL As Short = 40
	Const CAP_X_LAST As Short = 30
	Const CAP_Y_NORMAL As Short = 10
	''' <summary>
	''' Distance in the same units from a column's top up to the top of its percentage label, so the
	''' percentage text sits just above the bar.
	''' </summary>
	Const LABEL_TOT_OFFSET As Short = 200
	
	''' <summary>
	''' Cursor position inside the title label at the moment the left button went down. Dragging
	''' moves the form by the difference from this point.
	''' </summary>
	Dim MOVE_OFFSET_X As Integer
	Dim MOVE_OFFSET_Y As Integer
	
	''' <summary>
	''' Column objects keyed "1" to "N+1", where the last key is the not-answered column. Shape and
	''' label index k always belongs to key k+1.
	''' </summary>
	Dim m_cColumns As New Collection
	Dim m_lAnswerCount As Integer

    Dim m_lMemberCount As Integer
	Dim m_lQuizType As Integer
	Dim m_lID As Integer
	Dim m_lColumnColor As Integer
	Dim m_lRightColor As Integer
	Dim m_sRefKey As String
	
	Dim m_sTitle As String
	Dim m_lTitleColor As Integer
	
	''' <summary>
	''' Rebuilt by LoadGraphics with one entry per column. Entry 0 is the designer shape
	''' _shpGraph_0, and the rest are created at run time.
	''' </summary>
	Dim m_ShapeControls() As PowerPacks.RectangleShape
	''' <summary>
	''' Last control that SetButtonHilit handled. It stops repeated mouse-move events from
	''' reassigning the same image.
	''' </summary>
	Dim m_cLastHilit As System.Windows.Forms.Control

    ''' <summary>
    ''' Screen rectangle of the main window's classroom picture, used only to center this form when
    ''' no saved position exists.
    ''' </summary>
    Private Structure RECT
		Dim Left_Renamed As Integer
		Dim Top_Renamed As Integer
		Dim Right_Renamed As Integer
		Dim Bottom_Renamed As Integer
	End Structure
	
	
    Public WriteOnly Property MemberCount() As Integer
		Set(ByVal Value As Integer)
			m_lMemberCount = Value
		End Set
	End Property
	
	Public WriteOnly Property QUIZType() As Integer
		Set(ByVal Value As Integer)
			m_lQuizType = Value
		End Set
	End Property
	
	Public WriteOnly Property TitleCaption() As String
		Set(ByVal Value As String)
			m_sTitle = Value
		End Set
	End Property
	
	Public WriteOnly Property TitleColor() As Integer
		Set(ByVal Value As Integer)
			m_lTitleColor = Value
		End Set
	End Property
	
	''' <summary>
	''' Also sets the key under which this window is removed from UI.cGraphWindows on close, and the
	''' column color for IDs 1 to 3. Any other ID leaves the color unchanged.
	''' </summary>
	Public WriteOnly Property ID() As Integer
		Set(ByVal Value As Integer)
			m_lID = Value
			m_sRefKey = CStr(Value)
			Select Case Value
				Case 1
					m_lColumnColor = RGB(221, 156, 152)
				Case 2
					m_lColumnColor = RGB(237, 230, 155)
				Case 3
                    m_lColumnColor = RGB(163, 229, 238)
			End Select
		End Set
	End Property
	
	Public WriteOnly Property RightAnswer() As String
		Set(ByVal Value As String)
			
			Dim lR As Integer
            Dim cColumn As clsGraphColumn
			Dim sKey As String
			
			' For the two-column quiz type, the localized texts shown under columns 1 and 2 are
			' mapped back to keys "1" and "2". Any other answer is used as the column key
			' directly.
			Select Case UCase(Value)
				Case UCase(TRANSLATION.text(10694, ""))
					sKey = "1"
				Case UCase(TRANSLATION.text(10572, ""))
					sKey = "2"
				Case Else
					sKey = Value
			End Select
			
			' Every column is repainted, so calling this again with a different answer moves the
			' highlight rather than adding a second one.
			For	Each cColumn In m_cColumns
				If cColumn.RefKey = sKey Then
					m_ShapeControls(cColumn.Index - 1).FillColor = ColorTranslator.FromOle(m_lRightColor)
				Else
					m_ShapeControls(cColumn.Index - 1).FillColor = ColorTranslator.FromOle(m_lColumnColor)
				End If
			Next cColumn
			picGraph.Refresh()
		End Set
	End Property
	
	Public WriteOnly Property AnswerCount() As Integer
		Set(ByVal Value As Integer)

			Dim lR As Integer
            Dim cColumn As clsGraphColumn

			m_lAnswerCount = Value
			' Rebuilding from scratch discards all previous counts. Any votes already counted by
			' UpdateGraph are lost if this is set again.
			UI.ClearCollection(m_cColumns)

			' Builds Value+1 columns. Example: Value 3 gives keys "1" to "4", with "4" being the
			' extra column.
			For lR = 1 To Value + 1
                cColumn = New clsGraphColumn
				With cColumn
					' The scale maps the column value range onto the chart between the bottom and
					' top guide lines. CountMax uses MemberCount, so MemberCount must be set
					' before this property.
					.ScaleMin = 15 * lineBottom.Y1
					.ScaleMax = 15 * lineTop.Y1
					.CountMax = m_lMemberCount
					.RefKey = CStr(lR)
					' Every member starts in the last column, so the bars add up to the whole
					' class before anyone answers.
					If lR = Value + 1 Then
						.IncCounter(m_lMemberCount)
					End If
				End With
                m_cColumns.Add(cColumn, CStr(lR), Nothing, Nothing)
			Next lR
			
			LoadGraphics()

            cColumn = Nothing
		End Set
	End Property
	
	Public Sub UpdateGraph(ByVal lNewAnswer As Integer, ByVal lOldAnswer As Integer)

		Dim lR As Integer
        Dim cColumn As clsGraphColumn

		'*** in case there are only 2 columns: Rename respectively
		If m_lQuizType = 0 Then
			If lNewAnswer = 9 Then
				lNewAnswer = 1
			Else
				lNewAnswer = 2
			End If
			If lOldAnswer <> 99 Then
				If lOldAnswer = 9 Then
					lOldAnswer = 1
				Else
					lOldAnswer = 2
				End If
			End If
		End If
		
		' Unknown answer keys are ignored entirely. When there is a previous answer whose key is
		' missing, nothing is changed either, so counts never go out of balance.
		If KeyExistsInCollection(CStr(lNewAnswer), m_cColumns, lR) Then
			' A value of 99 means the member had no previous answer. In that case the vote comes
			' out of the last, not-answered column instead of an earlier answer.
			If lOldAnswer <> 99 Then
				If KeyExistsInCollection(CStr(lOldAnswer), m_cColumns, lR) Then
                    cColumn = m_cColumns.Item(CStr(lOldAnswer))
					With cColumn
						.DecCounter(1)
						' Column Top and Height are recalculated from the new count in scaled
						' units. Dividing by 15 turns them into pixel coordinates for the shape.
						m_ShapeControls(lOldAnswer - 1).Top = .Top / 15
						m_ShapeControls(lOldAnswer - 1).Height = .Height / 15
                        ' The percentage label is raised to LABEL_TOT_OFFSET above the new bar top
                        ' and stretched down to the baseline. Sending it to the back keeps it
                        ' behind the other controls.
                        lblTot.Item(lOldAnswer - 1).Top = (.Top - LABEL_TOT_OFFSET) / 15
                        lblTot.Item(lOldAnswer - 1).Height = lineBottom.Y1 - lblTot(lOldAnswer - 1).Top
                        lblTot(lOldAnswer - 1).Text = CStr(.Percent) & TRANSLATION.text(10507, "")
					End With
					lblTot(lOldAnswer - 1).SendToBack()

                    cColumn = m_cColumns.Item(CStr(lNewAnswer))
					With cColumn
						.IncCounter(1)
						m_ShapeControls(lNewAnswer - 1).Top = .Top / 15
						m_ShapeControls(lNewAnswer - 1).Height = .Height / 15
                        lblTot.Item(lNewAnswer - 1).Top = (.Top - LABEL_TOT_OFFSET) / 15
                        lblTot.Item(lNewAnswer - 1).Height = lineBottom.Y1 - lblTot(lNewAnswer - 1).Top
                        lblTot(lNewAnswer - 1).Text = CStr(.Percent) & TRANSLATION.text(10507, "")
					End With
					lblTot(lNewAnswer - 1).SendToBack()
				End If
			Else
				cColumn = m_cColumns.Item(CStr(lNewAnswer))
				With cColumn
					.IncCounter(1)
					m_ShapeControls(lNewAnswer - 1).Top = .Top / 15
					m_ShapeControls(lNewAnswer - 1).Height = .Height / 15
                    lblTot.Item(lNewAnswer - 1).Top = (.Top - LABEL_TOT_OFFSET) / 15
                    lblTot.Item(lNewAnswer - 1).Height = lineBottom.Y1 - lblTot(lNewAnswer - 1).Top
                    lblTot(lNewAnswer - 1).Text = CStr(.Percent) & TRANSLATION.text(10507, "")
				End With
				lblTot(lNewAnswer - 1).SendToBack()
				' Example with three answers (four columns): a first answer of 2 adds one to
				' column "2" and takes one from column "4", which is shape and label index 3.
				cColumn = m_cColumns.Item(m_cColumns.Count)
				With cColumn
					.DecCounter(1)
					m_ShapeControls(m_cColumns.Count - 1).Top = .Top / 15
					m_ShapeControls(m_cColumns.Count - 1).Height = .Height / 15
                    lblTot.Item(m_cColumns.Count - 1).Top = (.Top - LABEL_TOT_OFFSET) / 15
                    lblTot.Item(m_cColumns.Count - 1).Height = lineBottom.Y1 - lblTot(m_cColumns.Count - 1).Top
                    lblTot(m_cColumns.Count - 1).Text = CStr(.Percent) & TRANSLATION.text(10507, "")
				End With
				lblTot(m_cColumns.Count - 1).SendToBack()
			End If
		End If
		
		picGraph.Refresh()

        cColumn = Nothing
	End Sub
	
	Private Sub frmGraph_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        With Me.picGraph
            .Left = 7
            ' The title height is added so the chart starts below the title bar, with a gap of 100
            ' / 15 pixels.
            .Top = lblTitle.Top + lblTitle.Height + 100 / 15
        End With
		
		_lblY_0.Font = New Font(_lblY_1.Font.FontFamily, 6)
		_lblY_1.Left = -2
		_lblY_1.Font = New Font(_lblY_1.Font.FontFamily, 6)
		_lblY_1.Width = 17

        Me.BackColor = ColorTranslator.FromOle(RGB(167, 174, 179))
		
		' The form is sized to wrap the chart with a 10-pixel margin, and the title is stretched
		' to that width. The width must be final before the close button is placed at the right
		' edge.
		Me.Height = picGraph.Top + picGraph.Height + 10
		Me.Width = picGraph.Left + picGraph.Width + 10

        With lblTitle
            ' The title uses the current language font and character set so localized titles
            ' display correctly.
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, GraphicsUnit.Point, CByte(LANGUAGE.CurrentCharSet))
            .Text = m_sTitle
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = ColorTranslator.FromOle(m_lTitleColor)
            .Left = 0
            .Width = Me.Width
        End With

        With imgClose
            .Top = 1
            .Left = Me.Width - imgClose.Width - 50 / 15
            .Cursor = Windows.Forms.Cursors.Hand
        End With
		
		Dim tWIN As RECT
		Dim lLeft As Integer
        Dim lTop As Integer

        ' Adding the form and picture offsets gives the screen position of the classroom area on
        ' the main window.
        With tWIN
            .Top_Renamed = frmDigiLab.Top + frmDigiLab.picClassroom.Top
            .Left_Renamed = frmDigiLab.Left + frmDigiLab.picClassroom.Left
            .Right_Renamed = .Left_Renamed + frmDigiLab.picClassroom.Width
            .Bottom_Renamed = .Top_Renamed + frmDigiLab.picClassroom.Height
        End With
		
		' Without a saved position, the form is centered on the classroom area. Example: left 100,
		' right 700 and form width 300 give (100+700-300)\2 = 250.
		If Not GetIntegerValueFromIniFile("Lab\Lab100\Settings", "QuizGraphWindowX", lLeft, True) Then lLeft = (tWIN.Left_Renamed + tWIN.Right_Renamed - Me.Width) \ 2
        If Not GetIntegerValueFromIniFile("Lab\Lab100\Settings", "QuizGraphWindowY", lTop, True) Then lTop = (tWIN.Top_Renamed + tWIN.Bottom_Renamed - Me.Height) \ 2
		
        PlaceWindowByScreen(Me, lLeft, lTop)
		
		' The session ID chooses which of the main window's three close-button image sets is
		' copied into this form.
		LoadCloseImages(m_lID)
	End Sub
	
	Private Sub frmGraph_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the last position for the next time Load runs. imgClose_Click only hides the form,
        ' which does not raise this event.
        SetValueToIniFile("Lab\Lab100\Settings", "QuizGraphWindowX", Me.Left, True)
        SetValueToIniFile("Lab\Lab100\Settings", "QuizGraphWindowY", Me.Top, True)

	End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove

        ' Hovering the title also resets the close button image, because SetButtonHilit restores
        ' the normal image when the highlight moves to another control.
        SetButtonHilit(lblTitle)

        If eventArgs.Button = MouseButtons.Left Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ' The form moves by how far the cursor has shifted from the point recorded on
                ' MouseDown, so the grab point stays under the cursor.
                Me.Location = New Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
            End If
        End If
	End Sub
	
	Private Sub imgClose_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClose.MouseDown
        ' Image 0 is normal, 1 is hover and 2 is pressed.
        imgClose.Image = imgMBClose(2).Image
	End Sub
	
	Private Sub imgClose_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClose.MouseUp
        imgClose.Image = imgMBClose(0).Image
	End Sub
	
	Private Sub LoadGraphics()

        Dim lR As Integer
        Dim cColumn As clsGraphColumn
		Dim shpTemp As PowerPacks.RectangleShape
		
		m_lRightColor = RGB(212, 144, 20)
		
		' Removes run-time labels and shapes from an earlier call, so calling AnswerCount again
		' does not leave duplicate controls. Index 0 belongs to the designer and is kept.
		If Me.lblX.Count > 1 Then
			For lR = 1 To lblX.Count - 1
                lblX(lR).Dispose()
                lblX.Unload(lR)
                lblTot(lR).Dispose()
                lblTot.Unload(lR)
                m_ShapeControls(lR).Dispose()
			Next lR
		End If
		
		cColumn = m_cColumns.Item(1)

        With _shpGraph_0
            .Left = yLine.X1 + 40 / 15
            .Top = cColumn.Top / 15
            .Height = cColumn.Height / 15
            .FillColor = ColorTranslator.FromOle(m_lColumnColor)
            .FillStyle = PowerPacks.FillStyle.Solid
        End With

        With lblX(0)
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .Top = lineBottom.Y1 + 10 / 15
        End With
		
		Me.ToolTip1.SetToolTip(lblTot(0), CStr(cColumn.CurCount))
		
		' Chart width in scaled units, minus N+2 gaps, split over N+1 columns and converted back
		' to pixels. Example: a 300-pixel baseline and 3 answers give (4500 - 5*40) \ 60 = 71.
		_shpGraph_0.Width = (15 * lineBottom.X2 - 15 * (lineBottom.X1) - (2 + m_lAnswerCount) * CAP_X_NORMAL) \ (15 * (m_lAnswerCount + 1))

        lblX(0).Left = _shpGraph_0.Left + _shpGraph_0.Width \ 2 - lblX(0).Width \ 2

        With lblTot(0)
            .Left = _shpGraph_0.Left
            .Top = _shpGraph_0.Top - 200 / 15
            .Height = lineBottom.Y1 - lblTot(0).Top
            .Width = _shpGraph_0.Width
            .Text = CStr(cColumn.Percent) & TRANSLATION.text(10507, "")
            .BackColor = Color.Transparent
            .SendToBack()
        End With

        picGraph.Controls.Add(ShapeContainer1)
        ShapeContainer1.Parent = picGraph

        ' Sized to one more than the answer count, so that index equals column key minus one.
        ReDim m_ShapeControls(m_lAnswerCount)
        m_ShapeControls.SetValue(_shpGraph_0, 0)

		
		For lR = 1 To m_lAnswerCount

            cColumn = m_cColumns.Item(lR + 1)

            shpTemp = New PowerPacks.RectangleShape
            shpTemp.Parent = ShapeContainer1
            ShapeContainer1.Parent = picGraph

            m_ShapeControls.SetValue(shpTemp, lR)

            ShapeContainer1.Shapes.Add(m_ShapeControls(lR))

            With m_ShapeControls(lR)
                .Top = cColumn.Top / 15
                .Height = cColumn.Height / 15
                ' Each shape is shifted right by one column width plus the 40 / 15 pixel gap, for
                ' every column before it.
                .Left = m_ShapeControls(0).Left + lR * (m_ShapeControls(0).Width + 40 / 15)
                .Width = _shpGraph_0.Width
                .Visible = True
                .FillColor = ColorTranslator.FromOle(m_lColumnColor)
                .FillStyle = PowerPacks.FillStyle.Solid
                .BringToFront()
                .ResumePaint(True)
            End With

            ' Shapes created at run time share the first shape's click handler, which just
            ' repaints the chart.
            AddHandler shpTemp.Click, AddressOf _shpGraph_0_Click

            ' ****** the X Labels
            lblX.Load(lR)
            With lblX(lR)
                .Top = lblX(0).Top
                .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
                ' The last column gets a localized caption instead of a number, because it counts
                ' members who have not answered.
                If lR = m_lAnswerCount Then
                    .Text = TRANSLATION.text(10616, "")
                Else
                    .Text = CStr(lR + 1)
                End If
                .Left = m_ShapeControls(lR).Left + m_ShapeControls(lR).Width \ 2 - .Width \ 2
                .Visible = True
                .BringToFront()
            End With
            Me.ToolTip1.SetToolTip(lblX(lR), CStr(cColumn.CurCount))

            ' ****** the Tot Labels
            lblTot.Load(lR)
            With lblTot(lR)
                .Text = CStr(cColumn.Percent) & TRANSLATION.text(10507, "")
                .Left = m_ShapeControls(lR).Left
                .Top = m_ShapeControls(lR).Top - 200 / 15
                .Height = lineBottom.Y1 - lblTot(lR).Top
                .Width = m_ShapeControls(lR).Width
                .Visible = True
                .BackColor = Color.Transparent
                .SendToBack()
            End With
            Me.ToolTip1.SetToolTip(lblTot(lR), CStr(cColumn.CurCount))
		Next lR
		
		' The two-column quiz type relabels the first two columns with the texts that RightAnswer
		' maps back to keys "1" and "2". Those labels are then re-centered because the new text
		' changes their width.
		If m_lQuizType = 0 Then
			lblX(0).Text = TRANSLATION.text(10694, "")
            lblX(1).Text = TRANSLATION.text(10572, "")
            lblX(0).Left = m_ShapeControls(0).Left + m_ShapeControls(0).Width \ 2 - lblX(0).Width \ 2
            lblX(1).Left = m_ShapeControls(1).Left + m_ShapeControls(1).Width \ 2 - lblX(1).Width \ 2
		Else
			lblX(0).Text = "1"
		End If

		' The middle guide line is placed halfway between the top and bottom lines. Example: top
		' 10 and bottom 110 give 60.
		lineMiddle.Y1 = lineTop.Y1 + ((lineBottom.Y1 - lineTop.Y1) \ 2)
		lineMiddle.Y2 = lineMiddle.Y1

		Me.Focus()

        cColumn = Nothing
	End Sub
	
	Public Sub LoadCloseImages(ByVal lSessionID As Integer)
		
		If lSessionID = 1 Then
            imgMBClose(0).Image = frmDigiLab.imgMBClose1(0).Image
            imgMBClose(1).Image = frmDigiLab.imgMBClose1(1).Image
            imgMBClose(2).Image = frmDigiLab.imgMBClose1(2).Image
		End If
		If lSessionID = 2 Then
            imgMBClose(0).Image = frmDigiLab.imgMBClose2(0).Image
            imgMBClose(1).Image = frmDigiLab.imgMBClose2(1).Image
            imgMBClose(2).Image = frmDigiLab.imgMBClose2(2).Image
		End If
		If lSessionID = 3 Then
            imgMBClose(0).Image = frmDigiLab.imgMBClose3(0).Image
            imgMBClose(1).Image = frmDigiLab.imgMBClose3(1).Image
            imgMBClose(2).Image = frmDigiLab.imgMBClose3(2).Image
		End If
		
        imgClose.Image = imgMBClose(0).Image
    End Sub

    ''' <summary>
    ''' Refreshes the tooltip on hover so it shows the current count, since the counts change after
    ''' LoadGraphics first set the tooltips.
    ''' </summary>
    Private Sub lblTot_MouseMove(ByVal eventSender As System.Object, _
                                 ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles lblTot.MouseMove
        Dim Index As Short = lblTot.GetIndex(eventSender)
        Dim cColumn As New clsGraphColumn
        ' Label index 0 belongs to column key "1", so the key is the index plus one.
        cColumn = m_cColumns.Item(CStr(Index + 1))
        ToolTip1.SetToolTip(lblTot(Index), CStr(cColumn.CurCount))

        cColumn = Nothing

    End Sub

    Private Sub lblX_MouseMove(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles lblX.MouseMove
        Dim Index As Short = lblX.GetIndex(sender)

        Dim cColumn As New clsGraphColumn
        cColumn = m_cColumns.Item(CStr(Index + 1))
        Me.ToolTip1.SetToolTip(lblX(Index), CStr(cColumn.CurCount))
        cColumn = Nothing

    End Sub

    Private Sub imgClose_Click(ByVal eventSender As System.Object, _
                               ByVal eventArgs As System.EventArgs) _
           Handles imgClose.Click

        ' Unregisters the window under its ID and hides it instead of closing it.
        UI.cGraphWindows.Remove(m_sRefKey)

        Me.Hide()

    End Sub

    Private Sub imgClose_MouseMove(ByVal eventSender As System.Object, _
                                   ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles imgClose.MouseMove

        SetButtonHilit(imgClose)

    End Sub

    ''' <summary>
    ''' Exits early when the same control is hovered again. Otherwise it restores the normal close
    ''' image and shows the hover image only when the close button itself is hovered.
    ''' </summary>
    Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)
        If m_cLastHilit IsNot Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
        End If

        UnhilitControls()
        Select Case cHilitControl.Name

            Case "imgClose"
                If imgClose.Enabled Then imgClose.Image = imgMBClose(1).Image

            Case Else

        End Select
        m_cLastHilit = cHilitControl
    End Sub

    Public Sub UnhilitControls()

        If imgClose.Enabled Then imgClose.Image = imgMBClose(0).Image
		
	End Sub

    Private Sub _shpGraph_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _shpGraph_0.Click
        picGraph.Refresh()
    End Sub
End Class
