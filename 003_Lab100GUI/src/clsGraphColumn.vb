' Models one bar of a column chart: a running count is scaled against CountMax to give the bar's
' Top and Height within the caller's ScaleMin to ScaleMax range, and its Percent of the maximum.
' CountMax, ScaleMin and ScaleMax must be set before Top, Height or Percent are read, and CountMax
' must not be zero because all three divide by it.
Option Strict Off
Option Explicit On
Class clsGraphColumn
    Private m_lCurCount As Integer
    Private m_lCountMax As Integer
    Private m_lScaleMax As Integer
    Private m_lScaleMin As Integer
    Private m_sRefKey As String
    Private m_iIndex As Integer

    Public Sub IncCounter(ByVal lAmount As Integer)
        m_lCurCount = m_lCurCount + lAmount
    End Sub

    Public Sub DecCounter(ByVal lAmount As Integer)
        m_lCurCount = m_lCurCount - lAmount
    End Sub

    Public Sub ClearCounter()
        m_lCurCount = 0
    End Sub

    Public WriteOnly Property CountMax() As Integer
        Set(ByVal Value As Integer)
            m_lCountMax = Value
        End Set
    End Property

    Public WriteOnly Property ScaleMin() As Integer
        Set(ByVal Value As Integer)
            m_lScaleMin = Value
        End Set
    End Property

    Public WriteOnly Property ScaleMax() As Integer
        Set(ByVal Value As Integer)
            m_lScaleMax = Value
        End Set
    End Property

    Public ReadOnly Property Top() As Integer
        Get
            Dim lOneValue As Integer
            ' Units per count, truncated by integer division: ScaleMin 3000, ScaleMax 600 and
            ' CountMax 10 give 240, so a count of 4 puts Top at 2040 with Height 960.
            lOneValue = (m_lScaleMin - m_lScaleMax) \ m_lCountMax
            Top = m_lScaleMin - (lOneValue * m_lCurCount)
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Dim lCurVal As Integer
            Dim lOneValue As Integer
            lOneValue = (m_lScaleMin - m_lScaleMax) \ m_lCountMax
            lCurVal = lOneValue * m_lCurCount
            'avoid the column being un-seeable
            If lCurVal < 15 Then lCurVal = 15
            Height = lCurVal
        End Get
    End Property

    Public Property RefKey() As String
        Get
            RefKey = m_sRefKey
        End Get
        Set(ByVal sText As String)
            m_sRefKey = sText
            ' Val takes the leading numeric part of the key, so "12abc" gives an Index of 12 and a
            ' key with no leading number gives 0.
            m_iIndex = Val(m_sRefKey)
        End Set
    End Property

    Public ReadOnly Property Index() As Integer
        Get
            Index = m_iIndex
        End Get
    End Property

    Public ReadOnly Property Percent() As Integer
        Get
            ' Works out to CurCount / CountMax * 100, rounded on conversion to Integer: a count of
            ' 4 out of 10 gives 100 - 60 = 40.
            Percent = 100 - ((m_lCountMax - m_lCurCount) / m_lCountMax * 100)
        End Get
    End Property

    Public ReadOnly Property CurCount() As Integer
        Get
            CurCount = m_lCurCount
        End Get
    End Property

End Class
