''' <summary>
''' Holds a pair of integers, an answer value and its identifier, through plain read/write
''' properties with no checks or other behaviour.
''' </summary>
Friend Class clsAnswer
    Private m_lAnswer As Integer
    Private m_lID As Integer

    Public Property Answer() As Integer
        Get
            Answer = m_lAnswer
        End Get
        Set(ByVal Value As Integer)
            m_lAnswer = Value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            ID = m_lID
        End Get
        Set(ByVal Value As Integer)
            m_lID = Value
        End Set
    End Property
End Class
