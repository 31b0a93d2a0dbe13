''' <summary>
''' Holds the settings for one unit: drive, IP address and port, temp and media paths, device ID,
''' version and a recording time limit. Most members are plain get/set wrappers over private fields.
''' Two of them add rules: clearing Exists also clears Drive, and MaxRecordTime is clamped to the
''' range 10 to 99. The constructor starts the limit at 99, and the USB mount folder has a preset
''' default. The connected time and power-on time fields are public and have no checks.
''' </summary>
Friend Class clsMSU

    Private bExists As Boolean
    Private sDrive As String
    Private sIpAddress As String
    Private sIpPort As String
    Private sAppVersion As String
    Private sTempPath As String
    Private sSMediaPath As String
    Private lDeviceID As Integer
    Private iMaxRecordTime As Integer
    Public lEliceConnectedTime As Integer
    Public lPowerOnTime As Integer
    ''' <summary>
    ''' Default mount folder, used until UsbMountFolder is set to something else.
    ''' </summary>
    Private sUsbMountFolder As String = "\u03\Lab100"


    Public Property DeviceID() As Integer
        Get
            Return lDeviceID
        End Get
        Set(ByVal value As Integer)
            lDeviceID = value
        End Set
    End Property

    Public Property Exists() As Boolean
        Get
            Exists = bExists
        End Get
        Set(ByVal value As Boolean)
            bExists = value
            ' Marking the unit as absent drops its drive, so no stale drive value is left behind;
            ' setting True leaves Drive as it was.
            If value = False Then
                sDrive = Nothing
            End If
        End Set
    End Property

    Public Property Drive() As String
        Get
            Drive = sDrive
        End Get
        Set(ByVal value As String)
            sDrive = value
        End Set
    End Property

    ''' <summary>
    ''' We have to remember (temp) path to local hard drive when we have to export files from Elice Index controller to Lab100 PC
    ''' </summary>
    Public Property TempPath As String
        Get
            TempPath = sTempPath
        End Get
        Set(ByVal value As String)
            sTempPath = value
        End Set
    End Property

    ''' <summary>
    ''' Student media path on the unit (key SPath of the unit's section in the config file).
    ''' </summary>
    Public Property SMediaPath() As String
        Get
            SMediaPath = sSMediaPath
        End Get
        Set(ByVal value As String)
            sSMediaPath = value
        End Set
    End Property

    Public Property IpAddress() As String
        Get
            IpAddress = sIpAddress
        End Get
        Set(ByVal value As String)
            sIpAddress = value
        End Set
    End Property

    Public Property UsbMountFolder As String
        Get
            Return sUsbMountFolder
        End Get
        Set(value As String)
            sUsbMountFolder = value
        End Set
    End Property
    Public Property IpPort() As String
        Get
            IpPort = sIpPort
        End Get
        Set(ByVal value As String)
            sIpPort = value
        End Set
    End Property

    Public Property AppVersion() As String
        Get
            AppVersion = sAppVersion
        End Get
        Set(ByVal value As String)
            sAppVersion = value
        End Set
    End Property

    Public Property MaxRecordTime() As Integer
        Get
            Return iMaxRecordTime
        End Get
        Set(ByVal value As Integer)
            ' Values are clamped rather than rejected: 5 stores 10, 150 stores 99, and 45 is kept
            ' as given.
            If value < 10 Then
                iMaxRecordTime = 10
            ElseIf value > 99 Then
                iMaxRecordTime = 99
            Else
                iMaxRecordTime = value
            End If

        End Set
    End Property
    Private Sub Class_Initialize_Renamed()
        ' Starts at the upper bound, so a limit that is never set equals the largest accepted
        ' value.
        iMaxRecordTime = 99
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
