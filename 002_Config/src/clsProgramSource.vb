''' <summary>
''' Program source whose LineID and PortID are kept in step, with two lines per port.
''' </summary>
Class clsProgramSource
    Public bAddToConfigFile As Boolean
    Public sAliasName As String
    Public sConfigName As String
    Public sName As String

    ''' <summary>
    ''' Line and port are private so each setter can update the other, and whichever was set last
    ''' decides both values.
    ''' </summary>
    Private lLineID As Integer
    Private lPortID As Integer
    Private lDeviceID As Integer
    Public lType As Integer

    Public cPorts As New Collection
    Public lVideoSource As Integer

    Public Property deviceid() As Integer
        Set(ByVal value As Integer)
            lDeviceID = value
        End Set
        Get
            deviceid = lDeviceID
        End Get
    End Property

    Public Property LineID() As Integer
        Set(ByVal value As Integer)
            lLineID = value
            lPortID = lLineID \ 2
        End Set
        Get
            LineID = lLineID
        End Get
    End Property
    Public Property PortID() As Integer
        Set(ByVal value As Integer)
            lPortID = value
            ' Ports 0, -1 and -2 are copied unchanged to the line, so port -1 gives line -1, not
            ' -2.
            Select Case value
                Case 0
                    lLineID = 0
                Case -1
                    lLineID = -1
                Case -2
                    lLineID = -2
                Case Else
                    lLineID = lPortID * 2
            End Select
        End Set
        Get
            PortID = lPortID
        End Get
    End Property
    Public Sub setTeacherSource()
        ' Sets both to 1 directly, outside the mapping the setters use.
        lLineID = 1
        lPortID = 1
    End Sub


End Class
