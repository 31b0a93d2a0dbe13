''' <summary>
''' Stores one tape count and a flag for whether it is set. The count is read back either formatted
''' by modMain.GetTapeCount or as its raw number in text.
''' </summary>
Friend Class clsBookmark
    Dim m_bSet As Boolean = False
    Dim m_lTapeCountIn As Integer = 0
    Public Sub SetTapeCount(ByRef lNewValue As Integer)
        ' Zero counts as no bookmark, so any non-zero count, negative included, sets the flag.
        ' IsSet can still be changed separately afterwards.
        If lNewValue = 0 Then
            m_bSet = False
        Else
            m_bSet = True
        End If
        m_lTapeCountIn = CInt(Trim(CStr(lNewValue)))
    End Sub
    Public ReadOnly Property TapeCount() As String
        Get
            TapeCount = modMain.GetTapeCount(m_lTapeCountIn)
        End Get
    End Property
    Public ReadOnly Property TapeCountInMs() As String
        Get
            TapeCountInMs = CStr(m_lTapeCountIn)
        End Get
    End Property
    Public Property IsSet() As Boolean
        Get
            IsSet = m_bSet
        End Get
        Set(ByVal Value As Boolean)
            m_bSet = Value
        End Set
    End Property
End Class
