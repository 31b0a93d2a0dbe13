''' <summary>A student's quiz score (clsQuizMember): the answers kept and the share answered right.</summary>
Public Class QuizScoringTests

    <Fact>
    Public Sub ScoreCountsTheQuestionsThatHaveARightAnswer()
        Dim m As New clsQuizMember
        ' Each question opens a new answer (99), which the student's key overwrites.
        For Each q As Integer() In {New Integer() {2, 2}, New Integer() {1, 1}, New Integer() {3, 4}, New Integer() {2, 99}}
            m.LastAnswer = 99
            m.LastAnswer = q(0)
            m.RightAnswer = q(1)
        Next q
        ' Right, right, wrong, and one with no right answer (not counted): 2 of 3 is 67 %.
        Assert.Equal(4, m.Answers.Count)
        Assert.Equal(3, m.Answers("3").Answer)
        Assert.Equal(2, m.CorrectAnswersCount)
        Assert.Equal(67, m.CorrectAnswersPercent)
        m.ClearAnswers()
        Assert.Equal(0, m.Answers.Count)
        Assert.Equal(0, m.CorrectAnswersPercent)
    End Sub

End Class
