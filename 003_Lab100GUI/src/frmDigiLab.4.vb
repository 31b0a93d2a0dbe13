' Adds form properties that start or stop the thumbnail timer and store the current group and last
' paired student IDs in backing fields.
#Region "Imports Statements"

Imports System.Net.Sockets
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Threading

Imports CommunicationPlatform

Imports Pridelio.Activation.ActivationTool

Imports Pridelio.Shared.CommunicationLib.Services.Interfaces
Imports Pridelio.Shared.CommunicationLib.SharedDTO

#End Region

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements IServerControl, LocalLogger

#Region "Variable Declarations"

    Public Property ThumbnailsOn() As Boolean
        Get
            Return mThumbnailsOn
        End Get
        Set(ByVal value As Boolean)
            mThumbnailsOn = value

            ' Enabling only starts the timer, with no immediate refresh call here.
            If value Then
                timerThumbnails.Start()
            Else
                timerThumbnails.Stop()

                ' After the timer stops, RefreshStudentIcons is called once with -1.
                Call RefreshStudentIcons(-1)
            End If
        End Set
    End Property

#End Region

End Class

Partial Friend Class frmDigiLab

    ''' <summary>
    ''' Write-only, with no range check: any integer is stored unchanged in m_lCurrentGroupID.
    ''' </summary>
    Public WriteOnly Property currentgroupID() As Integer
        Set(ByVal value As Integer)
            m_lCurrentGroupID = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only, with no validation: any integer is stored in m_lLastPairedStudent.
    ''' </summary>
    Public WriteOnly Property LastPairedStudent() As Integer
        Set(ByVal value As Integer)
            m_lLastPairedStudent = value
        End Set
    End Property

End Class
