''' <summary>
''' One audio or video program source. It keeps its line and port numbers in step.
''' </summary>
Friend Class clsProgramSource
    'Inherited from ProgramSource.pas
    'This will include all kinds og programsources like CD, Aux, Analogta Players, FM and other VCR type devices.

    Public bConnected As Boolean
    Public bPortMissing As Boolean
    Public bUserInformed As Boolean
    Private lLineID As Integer
    Private lPortID As Integer

    Public lType As Integer
    Public sAliasName As String
    Public sConfigName As String
    Public sName As String '= Mixed Camera 1, Aux, FM radio, VCR1 etc

    'integer used in mp and atp 3 (Device.DeviceID)
    Private lDeviceID As Integer
    Public lVideoSource As Integer

    'reference to Interpreter
    Public lInterpreterID As Integer
    Public oInterpreterStudent1 As clsStudent
    Public oInterpreterStudent2 As clsStudent
    Public cDelegates As New Collection

    Public Property DeviceID As Integer
        Get
            Return lDeviceID
        End Get
        Set(ByVal Value As Integer)
            lDeviceID = Value
        End Set
    End Property
    Public Property LineID As Integer
        Get
            LineID = lLineID
        End Get

        Set(ByVal Value As Integer)
            lLineID = Value
            lPortID = lLineID \ (2)
        End Set
    End Property

    Public Property PortID As Integer
        Get
            PortID = lPortID
        End Get

        Set(ByVal Value As Integer)
            lPortID = Value

            Select Case Value
                Case 1 ' Intercom
                    lLineID = 1
                Case 0         ' all
                    lLineID = 0
                Case -1             'none
                    lLineID = -1
                Case -2             'all and none
                    lLineID = -2
                Case Else
                    lLineID = lPortID * 2
            End Select
        End Set
    End Property
End Class
