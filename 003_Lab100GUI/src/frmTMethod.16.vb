' Drives the automatic quiz: it records how long each quiz phase lasts, replays those timings on a
' single timer, and saves or loads them as files. While recording, setAQTimer, setAQData and
' setAQAnswer take readings from VB.DateAndTime.Timer against m_sStartTime and store one
' five-element Integer array per question in the 1-based collection m_cAutoQuizQuestions. During
' replay, setAQTimerQuestion and setAQTimerCorrect read that array back, store the next quiz state
' in timerAutoQuiz.Tag and arm the timer, and timerAutoQuiz_Tick then moves to that state. The
' .l1q routines write and read the question collection as tab-separated text, and the .qaa
' routines do the same for the m_QTimes/m_ATimes arrays as comma-separated pairs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    'the autoquiz stuff

    Private Sub timerAutoQuiz_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerAutoQuiz.Tick

        ' Turn the timer off first so that this tick runs only once; every path that needs another
        ' tick turns it back on itself.
        timerAutoQuiz.Enabled = False

        'Test if Max is reached
        If m_lTime_Remains <> 0 Then
            If m_lTime_Remains > MAX_TIMER_INTERVAL Then
                m_lTime_Remains = m_lTime_Remains - MAX_TIMER_INTERVAL
                timerAutoQuiz.Interval = MAX_TIMER_INTERVAL
            Else
                timerAutoQuiz.Interval = m_lTime_Remains
                m_lTime_Remains = 0
            End If
            timerAutoQuiz.Enabled = True
            Exit Sub
        End If

        ' The Tag holds the next quiz state, set by the setAQTimer* routines. The start and end
        ' states are reached by faking a mouse press on the matching picture so that the normal
        ' click handlers run; every other state goes straight to SetQUIZState.
        Select Case timerAutoQuiz.Tag

            Case CStr(QUIZ_STATE.CYCLE_STATE_START_QUIZ)
                picQUIZQuestion_MouseDown(picQUIZQuestion, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 0, 0, 0))

            Case CStr(QUIZ_STATE.CYCLE_STATE_END)
                picQUIZEnd_MouseDown(picQUIZEnd, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 0, 0, 0))

            Case Else
                SetQUIZState(CInt(timerAutoQuiz.Tag))

        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads a .l1q file into m_cAutoQuizQuestions and switches to replay mode.
    ''' </summary>
    Private Sub ucBtnOpenAutoQuiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenAutoQuiz.Click

        ' openAutoQuizFile returns False only when the read or parse throws. A cancelled dialog
        ' also returns True, so m_bPlayAQ is set in that case too.
        If openAutoQuizFile() = False Then
            Exit Sub
        End If

        m_bPlayAQ = True
    End Sub

    Private Sub ucBtnOpenAutoQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenAutoQuiz.MouseMove
        SetButtonHilit(ucBtnOpenAutoQuiz)
    End Sub

    Private Sub ucBtnSaveAutoQuiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveAutoQuiz.Click

        saveAutoQuizFile()
    End Sub

    Private Sub ucBtnSaveAutoQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveAutoQuiz.MouseMove
        SetButtonHilit(ucBtnSaveAutoQuiz)
    End Sub

    Private Sub chbAnsweringTime_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbAnsweringTime.CheckStateChanged
        ' CheckStateChanged can fire while the designer code sets up the form, before the other
        ' controls are ready, so those early events are ignored.
        If Not Me.Created Then Exit Sub

        ' The answering-time text box and its scroll-up and scroll-down images can only be used
        ' while the checkbox is checked.
        If chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtAnsweringTime.Enabled = True
            imgAQScrollUp.Enabled = True
            imgAQScrollDown.Enabled = True
        Else
            txtAnsweringTime.Enabled = False
            imgAQScrollUp.Enabled = False
            imgAQScrollDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Schedules the end of the question phase in replay mode, after the question time recorded for
    ''' m_lAQQuestionNumber.
    ''' </summary>
    Private Sub setAQTimerQuestion()
        Dim lTime As Integer

        ' The start time is reset even when no record exists, so that later elapsed-time readings
        ' still begin at this question.
        m_sStartTime = VB.DateAndTime.Timer

        'there are no data available
        If m_cAutoQuizQuestions.Count < m_lAQQuestionNumber Then
            Exit Sub
        End If

        ' Element 0 is the question time in tenths of a second, so multiplying by 100 gives
        ' milliseconds. For example, a stored 25 gives an interval of 2500 ms, and the answer
        ' phase starts 2.5 s later.
        lTime = m_cAutoQuizQuestions.Item(m_lAQQuestionNumber)(0)

        ' A stored time of zero or less arms no timer, so the quiz waits at this step for manual
        ' input.
        If lTime > 0 Then

            Me.timerAutoQuiz.Tag = QUIZ_STATE.CYCLE_STATE_START_ANSWER

            If lTime * 100 > MAX_TIMER_INTERVAL Then
                m_lTime_Remains = lTime * 100 - MAX_TIMER_INTERVAL
                Me.timerAutoQuiz.Interval = MAX_TIMER_INTERVAL
            Else
                Me.timerAutoQuiz.Interval = lTime * 100
                m_lTime_Remains = 0
            End If
            Me.timerAutoQuiz.Enabled = True
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Schedules the move past the correct-answer phase in replay mode, using the time stored in
    ''' element 4 of the current question's record.
    ''' </summary>
    Private Sub setAQTimerCorrect()
        Dim lTime As Integer

        'that should be the same as when the question was called
        m_sStartTime = VB.DateAndTime.Timer

        'there are no data available
        If m_cAutoQuizQuestions.Count < m_lAQQuestionNumber Then
            Exit Sub
        End If

        lTime = m_cAutoQuizQuestions.Item(m_lAQQuestionNumber)(4)

        If lTime > 0 Then

            ' If another record follows this question, the next state is a new question; for the
            ' last record the timer leads to the end state, and the tick handler then fakes a
            ' press on picQUIZEnd.
            If Me.m_cAutoQuizQuestions.Count > m_lAQQuestionNumber Then
                Me.timerAutoQuiz.Tag = QUIZ_STATE.CYCLE_STATE_QUESTION
            Else
                Me.timerAutoQuiz.Tag = QUIZ_STATE.CYCLE_STATE_END
            End If

            ' This uses the same tenths-to-milliseconds conversion and chunking as
            ' setAQTimerQuestion: anything above MAX_TIMER_INTERVAL is left in m_lTime_Remains for
            ' the tick handler to consume.
            If lTime * 100 > MAX_TIMER_INTERVAL Then
                m_lTime_Remains = lTime * 100 - MAX_TIMER_INTERVAL
                Me.timerAutoQuiz.Interval = MAX_TIMER_INTERVAL
            Else
                Me.timerAutoQuiz.Interval = lTime * 100
                m_lTime_Remains = 0
            End If

            Me.timerAutoQuiz.Enabled = True
        End If

        Exit Sub
    End Sub


    ''' <summary>
    ''' Closes the question phase: it measures how long the question was shown and, if an answering
    ''' time is set, schedules the stop of the answer phase.
    ''' </summary>
    Private Sub setAQTimer()

        'getting the elapsed time in seconds with 100th of seconds
        m_sElapsedTimeQuestion = VB.DateAndTime.Timer - m_sStartTime

        Me.timerAutoQuiz.Enabled = False

        ' Timer counts seconds since midnight, so a negative difference means the reading crossed
        ' midnight. Adding 86400 gives the true value; for example, a start at 86399.5 and an end
        ' at 0.7 gives -86398.8 + 86400 = 1.2 s.
        If m_sElapsedTimeQuestion < 0 Then m_sElapsedTimeQuestion = m_sElapsedTimeQuestion + 86400!

        'reset Start Time
        m_sStartTime = VB.DateAndTime.Timer

        'Test if Answering Time is defined
        Dim lAnsweringTime As Integer
        ' Val reads the leading number and ignores trailing text. Writing the number back on the
        ' next line turns text such as "12s" into "12".
        lAnsweringTime = Val(txtAnsweringTime.Text)

        'if time has been set
        If chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Checked And lAnsweringTime > 0 Then

            txtAnsweringTime.Text = lAnsweringTime

            Me.timerAutoQuiz.Tag = QUIZ_STATE.CYCLE_STATE_STOP_ANSWER

            'timer interval is defined in milliseconds!
            If lAnsweringTime * 1000 > MAX_TIMER_INTERVAL Then
                m_lTime_Remains = lAnsweringTime * 1000 - MAX_TIMER_INTERVAL
                Me.timerAutoQuiz.Interval = MAX_TIMER_INTERVAL
            Else
                Me.timerAutoQuiz.Interval = lAnsweringTime * 1000
                m_lTime_Remains = 0
            End If

            Me.timerAutoQuiz.Enabled = True
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the record for the current question from the timings taken so far and from the answer
    ''' labels marked as correct, and stores it at position m_lAQQuestionNumber. Question numbers
    ''' below 1 are ignored.
    ''' </summary>
    Private Sub setAQData()
        If m_lAQQuestionNumber < 1 Then
            Exit Sub
        End If

        'getting the elapsed time in seconds with 100th of seconds
        m_sElapsedTimeCorrect = VB.DateAndTime.Timer - m_sStartTime

        Me.timerAutoQuiz.Enabled = False

        If m_sElapsedTimeCorrect < 0 Then m_sElapsedTimeCorrect = m_sElapsedTimeCorrect + 86400!

        'if the question index is available, remove it to add it again (overwrite)
        If m_cAutoQuizQuestions.Count >= m_lAQQuestionNumber Then
            m_cAutoQuizQuestions.Remove(m_lAQQuestionNumber)
        End If

        Dim lAnsweringTime As Integer
        lAnsweringTime = Val(txtAnsweringTime.Text)
        'if time has been set
        If chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Checked And lAnsweringTime > 0 Then
            'OK it is already set
        Else 'answering time has not been set...
            ' Without a fixed answering time, the measured answer time m_sElapsedTime is stored
            ' instead. Assigning the Single to an Integer rounds it to whole seconds.
            lAnsweringTime = m_sElapsedTime
        End If

        Dim lThisAnswers As Integer
        Dim lCorrectAnswer As Integer = -1
        Dim i As Integer

        ' An answer count of 0 marks a true/false question. The correct code is 9 for TRUE, 0 for
        ' FALSE and -1 if neither label is marked; if both are tagged, FALSE wins because it is
        ' checked last.
        If Me.m_bTrueFalseType Then
            lThisAnswers = 0
            'Correct Answers
            If CDbl(lblTrue.Tag) = 1 Then
                lCorrectAnswer = 9 'TRUE
            End If
            If CDbl(lblFalse.Tag) = 1 Then
                lCorrectAnswer = 0 'FALSE
            End If

        Else

            ' For multiple-choice questions the correct answer is stored as a 1-based label index,
            ' taken from the first label whose Tag is 1. If none is tagged, it stays -1.
            lThisAnswers = lblAnswer.UBound + 1

            'Correct Answers
            For i = 0 To lblAnswer.UBound
                If CDbl(lblAnswer(i).Tag) = 1 Then
                    lCorrectAnswer = i + 1
                    Exit For
                End If
            Next
        End If

        ' Record layout: 0 is the question time in tenths of a second, 1 is the answering time in
        ' seconds, 2 is the answer count, 3 is the correct answer code and 4 is the correct-phase
        ' time in tenths. For example, 3.47 s times 10 is 34.7, which is stored as 35.
        Dim lData() As Integer
        ReDim lData(4)
        lData(0) = m_sElapsedTimeQuestion * 10
        lData(1) = lAnsweringTime
        lData(2) = lThisAnswers
        lData(3) = lCorrectAnswer
        lData(4) = m_sElapsedTimeCorrect * 10

        ' After the removal above, Count is below the number when this record belongs at the end,
        ' so it is appended. Otherwise it is inserted before the item now at that position, which
        ' puts it back in its old slot.
        If m_cAutoQuizQuestions.Count < m_lAQQuestionNumber Then
            m_cAutoQuizQuestions.Add(lData)
        Else
            m_cAutoQuizQuestions.Add(lData, , m_lAQQuestionNumber)
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Sets the answer-mode controls for the current question from its stored record, so that
    ''' replay shows the same kind of question that was recorded.
    ''' </summary>
    Private Sub setAQQuizType()
        Dim lAnsweringTime As Integer
        Dim lAnswerCount As Integer

        'there are no data available
        If m_cAutoQuizQuestions.Count < m_lAQQuestionNumber Then
            Exit Sub
        End If

        ' A positive answering time checks the box and shows the value. Zero unchecks it, which
        ' also disables the matching controls through the CheckStateChanged handler.
        lAnsweringTime = m_cAutoQuizQuestions.Item(m_lAQQuestionNumber)(1)
        If lAnsweringTime > 0 Then
            chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Checked
            txtAnsweringTime.Text = lAnsweringTime
        Else
            chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        lAnswerCount = m_cAutoQuizQuestions.Item(m_lAQQuestionNumber)(2)
        ' A positive count selects multiple choice; LoadQUIZAnswerButtons is given the upper label
        ' index (count minus 1) and LoadGraphics is given the count itself. A count of 0 selects
        ' the true/false mode.
        If lAnswerCount > 0 Then
            optAnswerMode(1).Checked = True
            txtCount.Text = lAnswerCount
            LoadQUIZAnswerButtons(lAnswerCount - 1)
            LoadGraphics(lAnswerCount)
            m_bTrueFalseType = False
        Else
            optAnswerMode(0).Checked = True
            m_bTrueFalseType = True
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the recorded correct answer during replay. It closes the answer phase by measuring
    ''' m_sElapsedTime and then marks the stored answer as the one chosen.
    ''' </summary>
    Private Sub setAQAnswer()
        Dim lAnswer As Integer

        'the elapsed time of the student from answering time 
        m_sElapsedTime = VB.DateAndTime.Timer - m_sStartTime

        Me.timerAutoQuiz.Enabled = False

        If m_sElapsedTime < 0 Then m_sElapsedTime = m_sElapsedTime + 86400!

        'Not a question lost, not a question available or not correct
        If m_lAQQuestionNumber < 1 Or m_cAutoQuizQuestions.Count < m_lAQQuestionNumber Then
            Exit Sub
        End If

        'correct answer index
        Dim i As Object
        lAnswer = m_cAutoQuizQuestions.Item(m_lAQQuestionNumber)(3)
        ' True/false answers are shown by toggling the matching label and passing its translated,
        ' upper-cased caption to CheckAnswers. Any code other than 0 or 9 does nothing.
        If Me.m_bTrueFalseType Then
            If lAnswer = 0 Then 'FALSE
                ToggleTrueFalseButton(lblFalse)
                CheckAnswers(UCase(TRANSLATION.text(10572, "")))
            ElseIf lAnswer = 9 Then 'TRUE
                ToggleTrueFalseButton(lblTrue)
                CheckAnswers(UCase(TRANSLATION.text(10694, "")))
            End If

        Else
            ' Codes outside 1 to the label count, including the -1 stored when no answer was
            ' marked, leave the labels unchanged.
            If lAnswer < 1 Or lAnswer - 1 > lblAnswer.UBound Then
                Exit Sub
            End If
            For i = 0 To lblAnswer.UBound
                If i = lAnswer - 1 Then
                    lblAnswer(i).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20)) 'ANSWER OK COLOR = DARK YELLOW
                    lblAnswer(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) 'ANSWER OK COLOR = DARK /Grayish
                    ' Tag 1 marks the correct label, the same flag that setAQData reads when it
                    ' records the answer; every other label is reset to 0 and the normal colours.
                    lblAnswer(i).Tag = CShort(1)
                Else
                    lblAnswer(i).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) 'ANSWER NONE COLOR = DARK GRAY
                    lblAnswer(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) 'ANSWER NONE COLOR = DARK /Grayish
                    lblAnswer(i).Tag = CShort(0)
                End If
            Next
            ' For multiple choice, CheckAnswers receives the 1-based answer number as text, for
            ' example "3" for the third label.
            CheckAnswers(CStr(lAnswer))
        End If


        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes m_QTimes and m_ATimes to a .qaa file, one "question,answer" pair per CRLF-ended line.
    ''' A cancel or an empty file name returns True and writes nothing.
    ''' </summary>
    Private Function saveAutoQAFile() As Boolean
        Dim index As Integer
        Dim sData As String

        Dim quizOpenFileDialog As New SaveFileDialog
        Dim quizFileDirectory As String
        Dim DlgResult As System.Windows.Forms.DialogResult

        Try
            ' With no quiz folder configured, the dialog opens in the teacher's Activity Data
            ' folder under the common documents directory; the same fallback is used by all four
            ' file routines.
            If UI.sQuizFolder = vbNullString Then
                quizFileDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                quizFileDirectory = UI.sQuizFolder
            End If

            With quizOpenFileDialog
                .Title = TRANSLATION.text(10648, "")
                .FileName = vbNullString
                .Filter = "*.qaa|*.qaa|" + TRANSLATION.text(10516, "") + "|*.*"
                .DefaultExt = "*.qaa"
                .ValidateNames = True
                .CheckPathExists = True
                .RestoreDirectory = True
                .InitialDirectory = quizFileDirectory
                DlgResult = .ShowDialog(frmDigiLab)
            End With


            If DlgResult = System.Windows.Forms.DialogResult.Cancel Or quizOpenFileDialog.FileName = vbNullString Then
                Return True
            End If

            sData = ""

            ' The loop runs over the bounds of m_QTimes, so m_ATimes must be at least as long.
            ' openAutoQAFile keeps the two arrays the same size.
            For index = 0 To UBound(m_QTimes)
                sData = sData & CStr(m_QTimes(index)) & "," & CStr(m_ATimes(index)) & vbCrLf
            Next

            If WriteStringToFile(quizOpenFileDialog.FileName, sData) Then

                APPLOG.WriteLine("QA-File saved: " & quizOpenFileDialog.FileName)

                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
                Return True
            Else
                APPLOG.WriteLine("QA-File saving failed: " & quizOpenFileDialog.FileName)

                MessageBox.Show("File: " & quizOpenFileDialog.FileName, "QA-File saving failed")
                Return False
            End If

        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
            Return False
        Finally
            ' The dialog is disposed on every path, including the early Return True and the
            ' exception handler.
            quizOpenFileDialog.Dispose()
            quizOpenFileDialog = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads a .qaa file back into m_QTimes and m_ATimes. Only lines with at least one comma count,
    ''' and their first two fields are read with Val.
    ''' </summary>
    Private Function openAutoQAFile() As Boolean

        Dim quizOpenFileDialog As New OpenFileDialog
        Dim quizFileDirectory As String
        Dim DlgResult As System.Windows.Forms.DialogResult

        Try
            If UI.sQuizFolder = vbNullString Then
                quizFileDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                quizFileDirectory = UI.sQuizFolder
            End If

            With quizOpenFileDialog
                .Title = TRANSLATION.text(11143, "")
                .FileName = vbNullString
                .Filter = "*.qaa|*.qaa|" + TRANSLATION.text(10516, "") + "|*.*"
                .DefaultExt = "*.qaa"
                .ShowReadOnly = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = True
                .InitialDirectory = quizFileDirectory
                DlgResult = .ShowDialog(frmDigiLab)
            End With

            If DlgResult = System.Windows.Forms.DialogResult.Cancel Then
                Return True
            End If

            Dim sMeldung As String = ReadStringFromFile(quizOpenFileDialog.FileName)

            ' Splitting on CR alone leaves the LF at the start of each following line. Val skips
            ' line feeds, so a pair such as "\n12,30" still reads as 12 and 30.
            Dim sPB() As String = sMeldung.Split(ControlChars.Cr)
            Dim vEF() As String

            Dim index As Integer
            Dim lCount As Integer = 0

            ' The arrays are reset to a single zero element, so a file without valid lines leaves
            ' one 0,0 pair rather than empty arrays.
            ReDim m_QTimes(0)
            ReDim m_ATimes(0)

            For index = 0 To UBound(sPB)
                vEF = Split(sPB(index), ",")
                If UBound(vEF) > 0 Then
                    ReDim Preserve m_QTimes(lCount)
                    ReDim Preserve m_ATimes(lCount)
                    m_QTimes(lCount) = Val(vEF(0))
                    m_ATimes(lCount) = Val(vEF(1))
                    lCount = lCount + 1
                End If
            Next

            APPLOG.WriteLine("QA-File opened: " & quizOpenFileDialog.FileName)
            Return True
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
            Return False
        Finally
            quizOpenFileDialog.Dispose()
            quizOpenFileDialog = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes m_cAutoQuizQuestions to a tab-separated .l1q file: a header line, a line with the
    ''' media file name, then one line per question.
    ''' </summary>
    Private Function saveAutoQuizFile() As Boolean
        Dim lQuestion As Integer
        Dim sData As String
        Dim quizOpenFileDialog As New SaveFileDialog
        Dim quizFileDirectory As String
        Dim DlgResult As System.Windows.Forms.DialogResult

        Try
            If UI.sQuizFolder = vbNullString Then
                quizFileDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                quizFileDirectory = UI.sQuizFolder
            End If

            With quizOpenFileDialog
                .Title = TRANSLATION.text(11144, "")
                .Filter = TRANSLATION.text(11141, "") & "|*.l1q|" + TRANSLATION.text(10516, "") + "|*.*"
                .DefaultExt = "*.l1q"
                .FileName = vbNullString
                .ValidateNames = True
                .CheckPathExists = True
                .RestoreDirectory = True
                .InitialDirectory = quizFileDirectory
                DlgResult = .ShowDialog(frmDigiLab)
            End With

            If DlgResult = System.Windows.Forms.DialogResult.Cancel Or quizOpenFileDialog.FileName = vbNullString Then
                Return True
            Else
                sData = "Q" & vbTab & "QTime" & vbTab & "Time" & vbTab & "Type" & vbTab & "Correct" & vbTab & "CTime" & vbCr & vbLf

                If m_oSes.ProgSourceName = "ProgramSource_ELICE_MEDIA" Then
                    sData = sData & m_oSes.ProgSourceFileName & vbCr & vbLf
                Else
                    sData = sData & vbCr & vbLf
                End If

                For lQuestion = 1 To m_cAutoQuizQuestions.Count
                    ' The two time fields are converted from tenths back to seconds, so a stored
                    ' 35 is written as 3.5. Str puts a leading space before positive numbers,
                    ' which Val ignores when the file is read back.
                    sData = sData & CStr(lQuestion) & vbTab & Str(m_cAutoQuizQuestions.Item(lQuestion)(0) / 10) & vbTab & m_cAutoQuizQuestions.Item(lQuestion)(1) & vbTab & m_cAutoQuizQuestions.Item(lQuestion)(2) & vbTab & m_cAutoQuizQuestions.Item(lQuestion)(3) & vbTab & Str(m_cAutoQuizQuestions.Item(lQuestion)(4) / 10) & vbCr & vbLf
                Next

                If WriteStringToFile(quizOpenFileDialog.FileName, sData) Then
                    APPLOG.WriteLine("QUIZ-File saved: " & quizOpenFileDialog.FileName)
                    frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
                    Return True
                Else
                    APPLOG.WriteLine("QUIZ-File saving failed: " & quizOpenFileDialog.FileName)
                    MessageBox.Show("File: " & quizOpenFileDialog.FileName, "QUIZ-File saving failed")
                    Return False

                End If

            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
            Return False
        Finally
            quizOpenFileDialog.Dispose()
            quizOpenFileDialog = Nothing
        End Try


    End Function


    Private Function openAutoQuizFile() As Boolean
        Dim sText As String
        Dim index As Integer
        Dim List As Integer
        Dim Lines() As String
        Dim vEF() As String
        Dim Data() As Integer

        Dim quizOpenFileDialog As New OpenFileDialog
        Dim quizFileDirectory As String
        Dim DlgResult As System.Windows.Forms.DialogResult

        Try
            If UI.sQuizFolder = vbNullString Then
                quizFileDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                quizFileDirectory = UI.sQuizFolder
            End If

            With quizOpenFileDialog
                .Title = TRANSLATION.text(11143, "")
                .FileName = vbNullString
                .Filter = TRANSLATION.text(11141, "") & "|*.l1q|" & TRANSLATION.text(10516, "") & "|*.*"
                .DefaultExt = "*.l1q"
                .ShowReadOnly = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = True
                .InitialDirectory = quizFileDirectory
                DlgResult = .ShowDialog(frmDigiLab)
            End With

            If DlgResult = System.Windows.Forms.DialogResult.Cancel Then
                Return True
            End If

            APPLOG.WriteLine("QUIZ-File opened: " & quizOpenFileDialog.FileName)

            sText = ReadStringFromFile(quizOpenFileDialog.FileName)
            ' Lines(0) is the header and Lines(1) the media path; the LF left over from the CRLF
            ' split is trimmed before the path is used.
            Lines = sText.Split(ControlChars.Cr)

            Dim ps As clsProgramSource

            ' identify sources
            UI.ClearCollection(UI.cProgramSourceList)
            For Each ps In UI.cProgramSources
                ' The ELICE media source is listed only when MSU exists and the active tab is not
                ' "3". All other sources are listed unless they are whiteboard sources.
                If (ps.sConfigName = "ProgramSource_ELICE_MEDIA" And MSU.Exists And Not UI.sActiveTab = CStr(3)) Or (Not ps.sConfigName = "ProgramSource_ELICE_MEDIA" And Not ps.lType = ProgramSourceType.Whiteboard) Then
                    UI.cProgramSourceList.Add(ps.sConfigName, ps.sConfigName)

                    If "ProgramSource_ELICE_MEDIA" = ps.sConfigName Then
                        If ps.bConnected And FileExists(Lines(1).TrimStart(ControlChars.Lf)) Then
                            txtSourceCombo.Text = Space(2) & ps.sName
                            ' SetAudioType gets the list count at this point, which is this
                            ' source's 1-based position in cProgramSourceList, because it has just
                            ' been added.
                            SetAudioType(UI.cProgramSourceList.Count, ps.sName, Lines(1).TrimStart(ControlChars.Lf))
                        End If
                    End If
                End If
            Next

            'Can't remove all questions - just reset them
            While m_cAutoQuizQuestions.Count > 0
                ' Removing item 1 until the collection is empty clears it in place, keeping the
                ' same collection object.
                m_cAutoQuizQuestions.Remove(1)
            End While

            ' Each data line needs at least six tab fields. Field 0, the question number, is
            ' ignored and records are appended in file order, so numbering follows line order.
            For List = 2 To UBound(Lines)
                If Not Trim(Lines(List)) = vbNullString Then
                    vEF = Split(Lines(List), vbTab)
                    If UBound(vEF) >= 5 Then
                        ReDim Data(4)
                        For index = 1 To 3
                            Data(index) = Val(vEF(index + 1))
                        Next
                        ' The time fields are scaled back to tenths, the reverse of
                        ' saveAutoQuizFile: " 3.5" becomes 35. Fields 2 to 4 fill elements 1 to 3
                        ' unchanged.
                        Data(0) = 10 * Val(vEF(1))
                        Data(4) = 10 * Val(vEF(5))

                        m_cAutoQuizQuestions.Add(Data)
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
            Return False
        Finally
            quizOpenFileDialog.Dispose()
            quizOpenFileDialog = Nothing
        End Try


    End Function

    ''' <summary>
    ''' Sets the pairing method to 0 and builds the member groups; only activity type 2009 passes
    ''' True as the first argument of MakeMembers.
    ''' </summary>
    Private Sub ucBtnRandom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnRandom.Click

        m_lPairingMethod = 0

        If m_oSes.ActivityType = 2009 Then '>2008
            MakeMembers(True, 0)
        Else
            MakeMembers(False, 0)
        End If

    End Sub

    Private Sub ucBtnRandom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnRandom.MouseMove
        SetButtonHilit(ucBtnRandom)
    End Sub

End Class
