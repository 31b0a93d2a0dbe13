''' <summary>
''' Tracks one student's quiz answers and score. Setting LastAnswer to 99 appends a fresh answer
''' entry, and any other value overwrites the newest entry, so a caller opens a slot with 99 before
''' recording the real answer. RightAnswer then compares the correct value with the last answer and
''' updates the given and correct counters that CorrectAnswersPercent reads. ClearAnswers resets all
''' of this state.
''' </summary>
Class clsQuizMember

    Public lStudentID As Integer

    Private m_lCorrectAnswersCount As Integer
    Private m_lLastAnswer As Integer
    Private m_lGivenAnswersCount As Integer
    Private m_cAnswers As New Collection

    Public Sub ClearAnswers()
        UI.ClearCollection(m_cAnswers)
        m_lGivenAnswersCount = 0
        ' 99 is the not-answered marker, the same value New sets and the value RightAnswer skips.
        m_lLastAnswer = 99
        m_lCorrectAnswersCount = 0
    End Sub
    Public Property LastAnswer As Integer
        Get
            LastAnswer = m_lLastAnswer
        End Get
        Set(ByVal value As Integer)
            m_lLastAnswer = value
            Dim oAnswer As clsAnswer
            If value = 99 Then
                'bug in iControl before 20050730
                oAnswer = New clsAnswer

                oAnswer.ID = m_cAnswers.Count + 1
                m_cAnswers.Add(oAnswer, CStr(m_cAnswers.Count + 1))
            Else
                ' Entries are keyed by their 1-based position, so the key equal to Count is the
                ' newest entry.
                oAnswer = m_cAnswers(CStr(m_cAnswers.Count))
            End If
            With oAnswer
                .Answer = value
            End With
            oAnswer = Nothing
        End Set
    End Property
    Public ReadOnly Property Answers() As Collection
        Get
            Answers = m_cAnswers
        End Get
    End Property
    Public ReadOnly Property CorrectAnswersCount() As Integer
        Get
            CorrectAnswersCount = m_lCorrectAnswersCount
        End Get
    End Property
    Public ReadOnly Property CorrectAnswersPercent() As Integer
        Get
            If m_lGivenAnswersCount = 0 Then
                CorrectAnswersPercent = 0
            Else
                ' This equals correct / given * 100 as a Double narrowed to Integer; for 3 given
                ' and 2 correct, 100 - 33.33 = 66.67 becomes 67.
                CorrectAnswersPercent = 100.0# - CDbl((m_lGivenAnswersCount - m_lCorrectAnswersCount) / m_lGivenAnswersCount) * 100
            End If
        End Get
    End Property
    Public WriteOnly Property RightAnswer As Integer
        Set(ByVal Value As Integer)
            'check if answer is correct

            Select Case Value
                ' An unanswered question changes neither counter, so it does not lower the
                ' percentage.
                Case 99
                    'not answered
                Case m_lLastAnswer
                    m_lCorrectAnswersCount = m_lCorrectAnswersCount + 1
                    m_lGivenAnswersCount = m_lGivenAnswersCount + 1
                Case Else
                    m_lGivenAnswersCount = m_lGivenAnswersCount + 1
            End Select

        End Set
    End Property

    Private Sub Class_Initialize_Renamed()
        m_lLastAnswer = 99
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
        If UI Is Nothing Then Exit Sub
        UI.ClearCollection(m_cAnswers)
        m_cAnswers = Nothing
    End Sub


End Class
