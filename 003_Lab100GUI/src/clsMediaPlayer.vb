''' <summary>
''' Holds the state of one audio item (file name, play status and source type) with no behaviour of
''' its own.
''' </summary>
Friend Class clsMediaPlayer

    Public Enum t_audioStatus
        STOPP = 0
        PLAY = 1
        PAUSE = 2
    End Enum

    Public Enum t_audioType
        THEMSU = 2
        CD = 0
        OTHER = 1

    End Enum
    Public status As t_audioStatus


    Public Property fileName As String
    Public Property audioType As t_audioType

End Class
