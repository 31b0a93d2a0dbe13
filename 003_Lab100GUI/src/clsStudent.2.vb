Option Strict Off
Option Explicit On
Imports CommunicationPlatform

''' <summary>
''' The members of the seat class that the teacher console uses beside those of
''' 002_Config/src/clsStudent.vb (grading, bookmarks, recorder display, STS role, PC student).
''' </summary>
Partial Class clsStudent

    ''' <summary>
    ''' Roles of a seat in the STS activities (2016/2017); 0 is the plain delegate.
    ''' </summary>
    Public Enum STS_TYPE As Integer
        DELEGATE_Renamed = 0
        INTERPRETER = 1
        OBSERVER = 2
    End Enum

    ''' <summary>
    ''' Busy states of a seat beside the drawing states 0 to 8 of modGraphics; the attendance
    ''' view shows them as not selectable.
    ''' </summary>
    Public Enum STUDENTSTATE As Integer
        CREATINGUSER = 11
        SELFACCESS = 12
    End Enum

    Public Event GradingChanged(ByVal oStud As clsStudent)

    Public lSessionID As Integer
    Public lSessionColorShade As Integer
    Public lPairID As Integer
    Public lPairPosition As Integer
    Public STS_Role As Integer

    Public sDefaultStudentName As String
    Public sEnteredID As String
    Public sEnteredGenderID As String
    Public GradeComment As String

    Public bPortMissing As Boolean
    Public m_bSetToAbsentForHybrid As Boolean

    ''' <summary>
    ''' Recorder display of the seat as the unit reports it: tape counter, 7-segment text with its
    ''' colon, LCD symbol bits and the transport state bits (1 rewind, 2 record, 8 play, 16 fast
    ''' forward, 32 stop).
    ''' </summary>
    Public sRecCounter As String
    Public s7Segment As String
    Public bColon As Boolean
    Public lLCDSegments As Integer
    Public StudRecState As Integer
    Public lFileLength As Integer

    Public VolLeft As Integer
    Public VolRight As Integer

    ''' <summary>
    ''' The volumes as the recorder window steps them: the seat's own volumes under the names that
    ''' window uses, so a step starts from the volume shown.
    ''' </summary>
    Public Property VolLeftTemp() As Integer
        Get
            Return VolLeft
        End Get
        Set(ByVal Value As Integer)
            VolLeft = Value
        End Set
    End Property

    Public Property VolRightTemp() As Integer
        Get
            Return VolRight
        End Get
        Set(ByVal Value As Integer)
            VolRight = Value
        End Set
    End Property

    Public IsPCStudent As Boolean
    Public PCStudent As ClientEntry
    Public bmpThumbnail As Bitmap

    ''' <summary>
    ''' Bookmarks 0 to 9 of the seat's recorder, filled by PopulateBookmarks.
    ''' </summary>
    Public m_cBookMarks As New Dictionary(Of Integer, clsBookmark)

    Private m_cGrades As New Dictionary(Of Integer, Integer)

    Public Property Absent() As Boolean
        Get
            Absent = m_Absent
        End Get
        Set(ByVal Value As Boolean)
            Present = Not Value
        End Set
    End Property

    ''' <summary>
    ''' The grade of this seat in one grade scale (UI.GradeType); 0 is no grade. A change raises
    ''' GradingChanged.
    ''' </summary>
    Default Public Property GradeValue(ByVal lGradeType As Integer) As Integer
        Get
            If m_cGrades.ContainsKey(lGradeType) Then Return m_cGrades(lGradeType)
            Return 0
        End Get
        Set(ByVal Value As Integer)
            m_cGrades(lGradeType) = Value
            RaiseEvent GradingChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' The session this seat belongs to, or Nothing when it is in none.
    ''' </summary>
    Public ReadOnly Property Session() As clsSession
        Get
            If lSessionID <> 0 And UI.cSessions.Contains(CStr(lSessionID)) Then
                Return UI.cSessions.Item(CStr(lSessionID))
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Names of the seat's master and student track files on the MSU (the _M / _S pair that
    ''' frmSaveFile joins into one stereo file), from the unit's root: the callers put them straight
    ''' after the unit's folder, which has no separator at its end.
    ''' </summary>
    Public ReadOnly Property MasterTrackName() As String
        Get
            Return "\" & lStudentID.ToString("00") & "_M.WAV"
        End Get
    End Property

    Public ReadOnly Property StudentTrackName() As String
        Get
            Return "\" & lStudentID.ToString("00") & "_S.WAV"
        End Get
    End Property

    Public Sub PopulateBookmarks()
        Dim i As Integer
        m_cBookMarks.Clear()
        For i = 0 To 9
            m_cBookMarks.Add(i, New clsBookmark)
        Next i
    End Sub

    Public Sub SetBookmark(ByVal lIndex As Integer, ByVal bSet As Boolean)
        If Not m_cBookMarks.ContainsKey(lIndex) Then m_cBookMarks.Add(lIndex, New clsBookmark)
        m_cBookMarks(lIndex).IsSet = bSet
    End Sub

    ''' <summary>
    ''' The volumes chosen in the recorder window are the seat's own (VolLeftTemp); this logs them.
    ''' </summary>
    Public Sub SendVolume()
        APPLOG.WriteLine("Student " & lStudentID & " volume L=" & VolLeft & " R=" & VolRight)
    End Sub

    ''' <summary>
    ''' Sets the transport state from the key letter that the unit (or the console) reports:
    ''' R rewind, C record, E record-plus, P play, F fast forward, S stop (the letters of the
    ''' recorder keys and of clsSession.MasterRecState); any other letter clears it.
    ''' </summary>
    Public Sub UpdateStudRecState(ByVal sKey As String, ByVal bFromConsole As Boolean)
        Select Case UCase(sKey)
            Case "R" : StudRecState = 1
            Case "C" : StudRecState = 2
            Case "E" : StudRecState = 4
            Case "P" : StudRecState = 8
            Case "F" : StudRecState = 16
            Case "S" : StudRecState = 32
            Case Else : StudRecState = 0
        End Select
        If bFromConsole Then APPLOG.WriteLine("Student " & lStudentID & " recorder state " & sKey)
    End Sub

End Class
