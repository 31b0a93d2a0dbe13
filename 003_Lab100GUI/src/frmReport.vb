Option Strict Off
Option Explicit On

''' <summary>
''' Shows one report as text: attendance, seating plan, quiz results, audio on demand list, STS
''' list or grading. The caller sets ReportType, the title, its colour (an OLE colour), ID (the
''' key it registers the window under in UI.cReportWindows) and the data of its type before
''' Show; the window takes itself out of UI.cReportWindows when it closes. SaveGradeReport writes
''' the grading report to a file without showing the window, and bSaved tells whether it did.
''' </summary>
Friend Class frmReport
	Inherits System.Windows.Forms.Form

	Public Enum REPORT_TYPE
		ATTENDANCE = 0
		SEATING_PLAN = 1
		QUIZ = 2
		AOD = 3
		STS = 4
		GRADE = 5
	End Enum

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public ReportType As REPORT_TYPE
	Public TitleCaption As String
	Public TitleColor As Integer = RGB(213, 43, 30)
	Public ID As Integer
	''' <summary>The longest student name of the quiz, for the width of the name column.</summary>
	Public MaxNameLength As Integer
	''' <summary>The right answers of the quiz (clsAnswer), one a question.</summary>
	Public RightAnswers As Collection
	''' <summary>The students of the quiz (clsQuizMember).</summary>
	Public QuizMembers As Collection
	Public sAODText As String
	Public sSTSText As String
	Public bSaved As Boolean

	''' <summary>The text of the report of ReportType.</summary>
	Private Function BuildReport() As String
		Dim sb As New System.Text.StringBuilder
		sb.Append(TitleCaption & vbCrLf)
		sb.Append(TRANSLATION.text(10560, "") & TRANSLATION.text(10506, "") & " " & Format(Now, "yyyy-MM-dd HH:mm") & vbCrLf)
		If Trim(UI.sTeacherName & "") <> "" Then sb.Append(TRANSLATION.text(11170, "") & TRANSLATION.text(10506, "") & " " & UI.sTeacherName & vbCrLf)
		sb.Append(vbCrLf)
		Select Case ReportType
			Case REPORT_TYPE.ATTENDANCE
				AppendAttendance(sb)
			Case REPORT_TYPE.SEATING_PLAN
				AppendSeatingPlan(sb)
			Case REPORT_TYPE.QUIZ
				AppendQuiz(sb)
			Case REPORT_TYPE.AOD
				sb.Append(sAODText)
			Case REPORT_TYPE.STS
				sb.Append(sSTSText)
			Case REPORT_TYPE.GRADE
				AppendGrades(sb)
		End Select
		Return sb.ToString()
	End Function

	Private Sub AppendAttendance(ByVal sb As System.Text.StringBuilder)
		Dim lPresent As Integer
		Dim lAbsent As Integer
		For Each oStud As clsStudent In GROUP.cGroupMembers
			If oStud.Present Then
				lPresent += 1
				sb.Append(oStud.sStudentName & vbTab & TRANSLATION.text(10737, "") & vbCrLf)
			Else
				lAbsent += 1
				sb.Append(oStud.sStudentName & vbTab & TRANSLATION.text(10738, "") & vbCrLf)
			End If
		Next
		sb.Append(vbCrLf & TRANSLATION.text(10737, "") & TRANSLATION.text(10506, "") & " " & lPresent & vbCrLf)
		sb.Append(TRANSLATION.text(10738, "") & TRANSLATION.text(10506, "") & " " & lAbsent & vbCrLf)
	End Sub

	Private Sub AppendSeatingPlan(ByVal sb As System.Text.StringBuilder)
		If Trim(UI.sSeatingPlanFolder & "") <> "" Then sb.Append(TRANSLATION.text(10653, "") & TRANSLATION.text(10506, "") & " " & UI.sSeatingPlanFolder & vbCrLf & vbCrLf)
		For Each oStud As clsStudent In GROUP.cGroupMembers
			sb.Append(CStr(oStud.lStudentID) & vbTab & oStud.sStudentName & vbCrLf)
		Next
	End Sub

	''' <summary>
	''' One line a student: the answers in question order ("-" for none), then the number and
	''' percentage of right ones. The first line gives the right answers.
	''' </summary>
	Private Sub AppendQuiz(ByVal sb As System.Text.StringBuilder)
		Dim lWidth As Integer = Math.Max(MaxNameLength, Len(TRANSLATION.text(10555, ""))) + 2
		Dim oStud As clsStudent
		If RightAnswers Is Nothing Or QuizMembers Is Nothing Then Exit Sub
		sb.Append(Space(lWidth))
		For i As Integer = 1 To RightAnswers.Count
			sb.Append(Format(i, "00") & " ")
		Next
		sb.Append(vbCrLf & LSet(TRANSLATION.text(10555, ""), lWidth))
		For Each oAnswer As clsAnswer In RightAnswers
			sb.Append(AnswerText(oAnswer.Answer))
		Next
		sb.Append(vbCrLf)
		For Each oMember As clsQuizMember In QuizMembers
			oStud = GROUP.cGroupMembers.Item(CStr(oMember.lStudentID))
			sb.Append(LSet(oStud.sStudentName, lWidth))
			For Each oAnswer As clsAnswer In oMember.Answers
				sb.Append(AnswerText(oAnswer.Answer))
			Next
			sb.Append(" " & oMember.CorrectAnswersCount & "/" & RightAnswers.Count & "  " & oMember.CorrectAnswersPercent & TRANSLATION.text(10507, "%") & vbCrLf)
		Next
		sb.Append(vbCrLf & TRANSLATION.text(11154, "") & TRANSLATION.text(10506, "") & " " & RightAnswers.Count & vbCrLf)
	End Sub

	Private Shared Function AnswerText(ByVal lAnswer As Integer) As String
		If lAnswer = 99 Then Return " - "
		Return Format(lAnswer, "00") & " "
	End Function

	''' <summary>Name, grade and comment of each student who has either.</summary>
	Private Sub AppendGrades(ByVal sb As System.Text.StringBuilder)
		sb.Append(TRANSLATION.text(10790, "") & TRANSLATION.text(10506, "") & " " & frmGrade.Item(UI.GradeType) & vbCrLf & vbCrLf)
		For Each oStud As clsStudent In GROUP.cGroupMembers
			If oStud(UI.GradeType) > 0 Or oStud.GradeComment & "" <> "" Then
				sb.Append(oStud.sStudentName & vbTab & frmGrade.GradeLabel(oStud(UI.GradeType)) & vbTab & oStud.GradeComment & vbCrLf)
			ElseIf Not oStud.Present Then
				sb.Append(oStud.sStudentName & vbTab & TRANSLATION.text(10784, "") & vbCrLf)
			Else
				sb.Append(oStud.sStudentName & vbTab & TRANSLATION.text(10783, "") & vbCrLf)
			End If
		Next
	End Sub

	''' <summary>Asks for a file and writes the grading report to it; bSaved tells the result.</summary>
	Public Sub SaveGradeReport()
		ReportType = REPORT_TYPE.GRADE
		If TitleCaption = "" Then TitleCaption = TRANSLATION.text(10785, "")
		bSaved = SaveReport(BuildReport())
	End Sub

	Private Function SaveReport(ByVal sText As String) As Boolean
		Using dlg As New System.Windows.Forms.SaveFileDialog
			dlg.Filter = "*.txt|*.txt"
			dlg.FileName = Format(Now, "yyyyMMdd_HHmm") & ".txt"
			If Trim(UI.sStudentTracksFolder & "") <> "" AndAlso System.IO.Directory.Exists(UI.sStudentTracksFolder) Then dlg.InitialDirectory = UI.sStudentTracksFolder
			If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
			Try
				System.IO.File.WriteAllText(dlg.FileName, sText, System.Text.Encoding.UTF8)
				APPLOG.WriteLine("Report saved: " & dlg.FileName)
				Return True
			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Exclamation, TitleCaption)
				Return False
			End Try
		End Using
	End Function

	Private Sub frmReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TitleCaption
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(TitleColor)
			.Width = Me.ClientSize.Width
		End With
		txtReport.Text = BuildReport()
		txtReport.SelectionStart = 0
		ucPicBtnSave.FontName = LANGUAGE.CurrentFont
		ucPicBtnSave.Caption = TRANSLATION.text(10648, "")
		SetButtonProperties(ucPicBtnSave, 1000)
		ucPicBtnClose.FontName = LANGUAGE.CurrentFont
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		SetButtonProperties(ucPicBtnClose, 1000)
		ucPicBtnClose.Left = txtReport.Left + txtReport.Width - ucPicBtnClose.Width
	End Sub

	Private Sub frmReport_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Dim lErrCode As Integer
		' Only this window's own entry goes; a caller may have removed it already.
		If KeyExistsInCollection(CStr(ID), UI.cReportWindows, lErrCode) Then
			If UI.cReportWindows.Item(CStr(ID)) Is Me Then UI.cReportWindows.Remove(CStr(ID))
		End If
		ucPicBtnSave.FreeMemory()
		ucPicBtnClose.FreeMemory()
	End Sub

	Private Sub ucPicBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnSave.Click
		bSaved = SaveReport(txtReport.Text)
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
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
