Option Strict Off
Option Explicit On

''' <summary>
''' The grading window and the home of the grade scales. The code uses its default instance
''' (frmGrade): Item(i) and GradeType(i) give the name of scale i, GradeType alone is the scale in
''' use (the same value as UI.GradeType), GradeLabel(n) the label of grade n in that scale (0 is
''' no grade), and the settings window adds, removes and changes scales. The window lists the
''' students of Session (0 is the whole classroom) with their grade and comment, and sets them.
''' Scales that the teacher has changed are kept in the settings file; until then the two
''' standard scales (A-F and pass/fail) apply.
''' </summary>
Friend Class frmGrade
	Inherits System.Windows.Forms.Form

	Private Const MAX_GRADE_SCALES As Integer = 16
	Private Const REGVAL_GRADE_SCALE_COUNT As String = "GradeScaleCount"
	Private Const REGVAL_GRADE_SCALE_NAME As String = "GradeScaleName"
	Private Const REGVAL_GRADE_SCALE_LABELS As String = "GradeScaleLabels"

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Private m_cNames As List(Of String)
	Private m_cLabels As List(Of String())
	Private m_bStored As Boolean
	Private m_lSession As Integer
	Private m_bFilling As Boolean

	''' <summary>The name of grade scale lIndex; "" past the last one.</summary>
	Default Public ReadOnly Property Item(ByVal lIndex As Integer) As String
		Get
			LoadScales()
			If lIndex < 0 Or lIndex >= m_cNames.Count Then Return ""
			Return m_cNames(lIndex)
		End Get
	End Property

	''' <summary>
	''' Without an index: the number of the scale in use. With one: the name of that scale.
	''' </summary>
	Public Property GradeType(Optional ByVal lIndex As Integer = -1) As Object
		Get
			If lIndex < 0 Then Return UI.GradeType
			Return Item(lIndex)
		End Get
		Set(ByVal Value As Object)
			UI.GradeType = CInt(Value)
			If Me.Visible Then refreshStudents(-1, -1)
		End Set
	End Property

	''' <summary>The names of all scales, indexed from 0 like GradeType.</summary>
	Public ReadOnly Property TypeCaptions() As List(Of String)
		Get
			LoadScales()
			Return New List(Of String)(m_cNames)
		End Get
	End Property

	''' <summary>The labels of scale lIndex, one a line, as the scale dialog edits them.</summary>
	Public ReadOnly Property GradeLabels(ByVal lIndex As Integer) As String
		Get
			LoadScales()
			If lIndex < 0 Or lIndex >= m_cLabels.Count Then Return ""
			Return Join(m_cLabels(lIndex), vbCrLf)
		End Get
	End Property

	''' <summary>The number of grades in the scale in use.</summary>
	Public ReadOnly Property GradeCount() As Integer
		Get
			LoadScales()
			If UI.GradeType < 0 Or UI.GradeType >= m_cLabels.Count Then Return 0
			Return m_cLabels(UI.GradeType).Length
		End Get
	End Property

	''' <summary>The label of grade lGrade (from 1) in the scale in use; "" for no grade.</summary>
	Public ReadOnly Property GradeLabel(ByVal lGrade As Integer) As String
		Get
			If lGrade < 1 Or lGrade > GradeCount Then Return ""
			Return m_cLabels(UI.GradeType)(lGrade - 1)
		End Get
	End Property

	''' <summary>The session whose students are listed; 0 lists the whole classroom.</summary>
	Public Property Session() As Integer
		Get
			Return m_lSession
		End Get
		Set(ByVal Value As Integer)
			m_lSession = Value
			refreshStudents(-1, -1)
		End Set
	End Property

	''' <summary>
	''' Adds a scale after scale lAfter. sLabels holds the grades separated by tabs; empty ones
	''' are dropped. A scale needs a name and one grade, and there are at most 16.
	''' </summary>
	Public Function AddGradeScale(ByVal sName As String, ByVal sLabels As String, ByVal lAfter As Integer) As Boolean
		Dim asLabels() As String = SplitLabels(sLabels)
		LoadScales()
		If Trim(sName) = "" Or asLabels.Length = 0 Or m_cNames.Count >= MAX_GRADE_SCALES Then Return False
		If lAfter < 0 Or lAfter >= m_cNames.Count Then lAfter = m_cNames.Count - 1
		m_cNames.Insert(lAfter + 1, Trim(sName))
		m_cLabels.Insert(lAfter + 1, asLabels)
		' The scale in use keeps its scale when one is put before it.
		If UI.GradeType > lAfter Then UI.GradeType = UI.GradeType + 1
		Return SaveScales()
	End Function

	''' <summary>Scale 0 cannot be removed.</summary>
	Public Function RemoveGradeScale(ByVal lIndex As Integer) As Boolean
		LoadScales()
		If lIndex < 1 Or lIndex >= m_cNames.Count Then Return False
		m_cNames.RemoveAt(lIndex)
		m_cLabels.RemoveAt(lIndex)
		If UI.GradeType >= lIndex Then UI.GradeType = UI.GradeType - 1
		Return SaveScales()
	End Function

	''' <summary>Scale 0 cannot be changed.</summary>
	Public Function UpdateGradeScale(ByVal sName As String, ByVal sLabels As String, ByVal lIndex As Integer) As Boolean
		Dim asLabels() As String = SplitLabels(sLabels)
		LoadScales()
		If lIndex < 1 Or lIndex >= m_cNames.Count Or Trim(sName) = "" Or asLabels.Length = 0 Then Return False
		m_cNames(lIndex) = Trim(sName)
		m_cLabels(lIndex) = asLabels
		Return SaveScales()
	End Function

	Private Shared Function SplitLabels(ByVal sLabels As String) As String()
		Dim cLabels As New List(Of String)
		For Each s As String In Split(sLabels & "", vbTab)
			If Trim(s) <> "" Then cLabels.Add(Trim(s))
		Next
		Return cLabels.ToArray()
	End Function

	''' <summary>Reads the stored scales once, or takes the standard ones.</summary>
	Private Sub LoadScales()
		Dim lCount As Integer
		Dim sName As String = ""
		Dim sLabels As String = ""
		If Not m_cNames Is Nothing Then Exit Sub
		m_cNames = New List(Of String)
		m_cLabels = New List(Of String())
		If GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_COUNT, lCount, False) Then
			For i As Integer = 0 To lCount - 1
				If GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_NAME & i, sName, False) And GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_LABELS & i, sLabels, False) Then
					m_cNames.Add(sName)
					m_cLabels.Add(SplitLabels(sLabels))
				End If
			Next
			m_bStored = m_cNames.Count > 0
		End If
		If Not m_bStored Then SetStandardScales()
	End Sub

	Private Sub SetStandardScales()
		m_cNames.Clear()
		m_cLabels.Clear()
		m_cNames.Add(TRANSLATION.text(10794, "A-F"))
		m_cLabels.Add(New String() {"A", "B", "C", "D", "E", "F"})
		m_cNames.Add(TRANSLATION.text(10795, "Pass/Fail"))
		m_cLabels.Add(New String() {TRANSLATION.text(10781, "Pass"), TRANSLATION.text(10782, "Fail")})
	End Sub

	Private Function SaveScales() As Boolean
		Dim bOK As Boolean = SetValueToIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_COUNT, m_cNames.Count, False)
		For i As Integer = 0 To m_cNames.Count - 1
			bOK = bOK And SetValueToIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_NAME & i, m_cNames(i), False)
			bOK = bOK And SetValueToIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE_LABELS & i, Join(m_cLabels(i), vbTab), False)
		Next
		m_bStored = True
		Return bOK
	End Function

	''' <summary>Captions in the current language; the standard scales are renamed too.</summary>
	Public Sub SetCaptions()
		LoadScales()
		If Not m_bStored Then SetStandardScales()
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(10780, "") & " - " & Item(UI.GradeType)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		lvStudents.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lvStudents.Font.Size)
		lvStudents.Columns(0).Text = TRANSLATION.text(10617, "")
		lvStudents.Columns(1).Text = TRANSLATION.text(10779, "")
		lvStudents.Columns(2).Text = TRANSLATION.text(11114, "")
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {lblGrade, lblComment}
			lbl.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lbl.Font.Size, lbl.Font.Style)
			lbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		Next
		lblGrade.Text = TRANSLATION.text(10779, "")
		lblComment.Text = TRANSLATION.text(11114, "")
		ucPicBtnClose.FontName = LANGUAGE.CurrentFont
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		If UI.bRightToLeft Then
			Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
			Me.RightToLeftLayout = True
		Else
			Me.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.RightToLeftLayout = False
		End If
	End Sub

	''' <summary>
	''' Lists the students again. lSession switches the listed session (-1 keeps it); lStudentID
	''' selects that student (-1 keeps the selection).
	''' </summary>
	Public Sub refreshStudents(ByVal lSession As Integer, ByVal lStudentID As Integer)
		Dim oStud As clsStudent
		Dim oItem As System.Windows.Forms.ListViewItem
		Dim sSelected As String = Nothing

		If lSession >= 0 Then m_lSession = lSession
		If lStudentID >= 0 Then
			sSelected = CStr(lStudentID)
		ElseIf lvStudents.SelectedItems.Count > 0 Then
			sSelected = lvStudents.SelectedItems(0).Name
		End If

		' The session 99 of the other windows also stands for the whole classroom.
		m_bFilling = True
		lvStudents.BeginUpdate()
		lvStudents.Items.Clear()
		For Each oStud In GROUP.cGroupMembers
			If m_lSession = 0 Or m_lSession = 99 Or oStud.lSessionID = m_lSession Then
				oItem = lvStudents.Items.Add(CStr(oStud.lStudentID), oStud.sStudentName, "")
				oItem.Tag = oStud
				oItem.SubItems.Add(GradeLabel(oStud(UI.GradeType)))
				oItem.SubItems.Add(oStud.GradeComment & "")
				If oItem.Name = sSelected Then oItem.Selected = True
			End If
		Next oStud
		lvStudents.EndUpdate()

		cboGrade.Items.Clear()
		cboGrade.Items.Add("")
		For i As Integer = 1 To GradeCount
			cboGrade.Items.Add(GradeLabel(i))
		Next
		If Me.Visible Then lblTitle.Text = TRANSLATION.text(10780, "") & " - " & Item(UI.GradeType)
		m_bFilling = False
		ShowSelectedStudent()
	End Sub

	Private Function SelectedStudent() As clsStudent
		If lvStudents.SelectedItems.Count = 0 Then Return Nothing
		Return lvStudents.SelectedItems(0).Tag
	End Function

	Private Sub ShowSelectedStudent()
		Dim oStud As clsStudent = SelectedStudent()
		m_bFilling = True
		cboGrade.Enabled = Not oStud Is Nothing
		txtComment.Enabled = Not oStud Is Nothing
		If oStud Is Nothing Then
			cboGrade.SelectedIndex = -1
			txtComment.Text = ""
		Else
			If oStud(UI.GradeType) < cboGrade.Items.Count Then cboGrade.SelectedIndex = oStud(UI.GradeType)
			txtComment.Text = oStud.GradeComment & ""
		End If
		m_bFilling = False
	End Sub

	Private Sub frmGrade_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SetCaptions()
		SetButtonProperties(ucPicBtnClose, 1000)
		refreshStudents(-1, -1)
	End Sub

	Private Sub frmGrade_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' The window is used through its default instance, so closing only hides it.
		If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
			eventArgs.Cancel = True
			Me.Hide()
		End If
	End Sub

	Private Sub lvStudents_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvStudents.SelectedIndexChanged
		If Not m_bFilling Then ShowSelectedStudent()
	End Sub

	Private Sub cboGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGrade.SelectedIndexChanged
		Dim oStud As clsStudent = SelectedStudent()
		If m_bFilling Or oStud Is Nothing Or cboGrade.SelectedIndex < 0 Then Exit Sub
		' The student raises GradingChanged, which updates the seat in the classroom.
		oStud(UI.GradeType) = cboGrade.SelectedIndex
		lvStudents.SelectedItems(0).SubItems(1).Text = GradeLabel(cboGrade.SelectedIndex)
	End Sub

	Private Sub txtComment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Leave
		Dim oStud As clsStudent = SelectedStudent()
		If oStud Is Nothing Then Exit Sub
		If oStud.GradeComment & "" = txtComment.Text Then Exit Sub
		oStud.GradeComment = txtComment.Text
		lvStudents.SelectedItems(0).SubItems(2).Text = txtComment.Text
		frmDigiLab.Student_GradingChanged(oStud)
	End Sub

	Private Sub txtComment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
		If Asc(eventArgs.KeyChar) = 13 Then
			eventArgs.Handled = True
			txtComment_Leave(txtComment, Nothing)
		End If
	End Sub

	Private Sub ucPicBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnClose.Click
		txtComment_Leave(txtComment, Nothing)
		Me.Hide()
		frmDigiLab.BringToFront()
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
