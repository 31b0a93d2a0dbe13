' Shows modal frmSimpleMessage dialogs and handles quiz answers. Each dialog method creates the
' dialog into a form field and sets its title, message and buttons. It then centres the dialog
' over frmDigiLab's picClassroom, shows it modally with this form as owner, and clears the field
' once it closes. QuizEventHandler passes each student's new and previous answer to the graph
' window keyed by m_ID, stores the answer, and writes a short text on that student's pair label.
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bMakePairs only picks which translated message is shown; the buttons and placement are the
    ''' same either way.
    ''' </summary>
    Private Sub ShowKeepExistingWindow(ByRef bMakePairs As Boolean)
        Dim l As Integer
        Dim t As Integer
        Dim msg As String
        If bMakePairs Then
            msg = TRANSLATION.Text(10592, "")
        Else
            msg = TRANSLATION.Text(10593, "")
        End If
        fKeepExisting = New frmSimpleMessage
        With fKeepExisting
            .SetTitleCaption(m_oSes.sSessionMethod)
            .SetMessage("_" & msg & "_", "")
            .SetButtonCaption(TRANSLATION.Text(10702, ""), TRANSLATION.Text(10619, ""), "99")
            ' Adds the form and picture offsets, adds half the picture size and subtracts half the
            ' dialog size, all scaled by 15; for example Top 10, picClassroom.Top 20, Height 200
            ' and dialog Height 100 give 150 + 300 + 1500 - 750 = 1200.
            t = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            l = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(l, t)
            .ShowDialog(Me)
        End With
        ' ShowDialog blocks until the dialog closes, so clearing the field here only runs after
        ' the user has answered.
        fKeepExisting = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern as ShowKeepExistingWindow, but the message is fixed English text chosen by
    ''' load_Renamed.
    ''' </summary>
    Private Sub ShowLoadSaveGroupingInfo(ByRef load_Renamed As Boolean)
        Dim l As Integer
        Dim t As Integer
        Dim msg As String
        If load_Renamed Then
            msg = "Do you want to load pair/group information from a file?"
        Else
            msg = "Do you want to save pair/group information to a file?"
        End If
        fLoadSaveGoupingInfo = New frmSimpleMessage
        With fLoadSaveGoupingInfo
            .SetTitleCaption(m_oSes.sSessionMethod)
            .SetMessage("_" & msg & "_", "")
            .SetButtonCaption(TRANSLATION.Text(10702, ""), TRANSLATION.Text(10619, ""), "99")
            t = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            l = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(l, t)
            .ShowDialog(Me)
        End With
        fLoadSaveGoupingInfo = Nothing
    End Sub
    Private Sub ShowMediaErrorWindow(ByRef sMessage As String)
        Dim l As Integer
        Dim t As Integer

        fMessageMediaError = New frmSimpleMessage
        With fMessageMediaError
            ' The title joins a translated text with the number 7000; the caller's message is
            ' shown unchanged.
            .SetTitleCaption(TRANSLATION.Text(10722, "") & " " & 7000)
            .SetMessage(sMessage, "")
            .SetButtonCaption(TRANSLATION.Text(10621, ""), CStr(99), "99")

            t = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            l = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2

            .SetWinPosition(l, t)
            .ShowDialog(Me)
        End With
        fMessageMediaError = Nothing
    End Sub
    Public Sub QuizEventHandler(ByVal lStudentID As Integer, ByVal lAnswer As Integer)
        Dim sName As String
        ' Answers from students not in m_cQuizMembers are ignored entirely.
        If KeyExistsInCollection(CStr(lStudentID), m_cQuizMembers, m_lErrCode) = True Then
            If KeyExistsInCollection(CStr(m_ID), UI.cGraphWindows, m_lErrCode) = True Then
                ' The graph is updated before LastAnswer is overwritten, so it receives both the
                ' new and the previous answer.
                If Not m_cQuizMembers.Item(CStr(lStudentID)).LastAnswer = 99S Then
                    UI.cGraphWindows.Item(CStr(m_ID)).UpdateGraph(lAnswer, m_cQuizMembers.Item(CStr(lStudentID)).LastAnswer)
                Else
                    UI.cGraphWindows.Item(CStr(m_ID)).UpdateGraph(lAnswer, 99S)
                End If
            End If
            m_cQuizMembers.Item(CStr(lStudentID)).LastAnswer = lAnswer
            ' For true/false quizzes only answers 9 and 0 change the label; any other value leaves
            ' it as it was.
            If QUIZType = QUIZ_TYPE.TF Then
                If lAnswer = 9 Then
                    sName = TRANSLATION.Text(10694, "")
                    WriteShortName(sName, frmDigiLab.lblStudentPair(lStudentID))
                End If
                If lAnswer = 0 Then
                    sName = TRANSLATION.Text(10572, "")
                    WriteShortName(sName, frmDigiLab.lblStudentPair(lStudentID))
                End If
            End If
            If QUIZType = QUIZ_TYPE.MC Then
                ' For multiple choice the answer number itself is written as the label text.
                sName = CStr(lAnswer)
                WriteShortName(sName, frmDigiLab.lblStudentPair(lStudentID))
            End If
        End If


    End Sub
    Public Sub ShowPCStudentGUI(ByVal show As Boolean)
        If Not show Then
            Call SetButtonProperties(Me.ucBtnAdvanced, 3300)
            ucBtnPCControl.Visible = False
         
        Else
            Call SetButtonProperties(Me.ucBtnAdvanced, 3300)
            ucBtnPCControl.Visible = False
        End If


    End Sub

End Class
