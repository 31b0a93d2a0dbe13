''' <summary>
''' Holds the application version string as a plain read-write property.
''' </summary>
Class clsUnit
    Public Property AppVersion() As String
        Get
            Return sAppVersion
        End Get
        Set(ByVal Value As String)
            sAppVersion = Value
        End Set
    End Property

    Private sAppVersion As String

End Class
