''' <summary>
''' The link line of frmSimpleMessage: shows Text as a link and opens URL when clicked. Its callers
''' hand colours as OLE values and the font as a face name with a GDI character set.
''' </summary>
Public Class URLLink
    Inherits System.Windows.Forms.LinkLabel

    Public URL As String
    Private m_sFontName As String = "Arial"
    Private m_iCharset As Integer

    ''' <summary>
    ''' The link is as wide as its text: the message window takes its width from the link's.
    ''' </summary>
    Public Sub New()
        Me.AutoSize = True
    End Sub

    Public Shadows WriteOnly Property BackColor() As Integer
        Set(ByVal value As Integer)
            MyBase.BackColor = ColorTranslator.FromOle(value)
        End Set
    End Property

    Public Shadows WriteOnly Property ForeColor() As Integer
        Set(ByVal value As Integer)
            Me.LinkColor = ColorTranslator.FromOle(value)
        End Set
    End Property

    Public Shadows WriteOnly Property Font() As String
        Set(ByVal value As String)
            m_sFontName = value
            MyBase.Font = New Font(m_sFontName, MyBase.Font.Size, MyBase.Font.Style, GraphicsUnit.Point, CByte(m_iCharset And &HFF))
        End Set
    End Property

    Public WriteOnly Property Charset() As Integer
        Set(ByVal value As Integer)
            m_iCharset = value
            Me.Font = m_sFontName
        End Set
    End Property

    ''' <summary>
    ''' Width of the text in twips (15 per pixel), as the caller compares it.
    ''' </summary>
    Public ReadOnly Property TextWidth() As Integer
        Get
            Return 15 * TextRenderer.MeasureText(Me.Text, MyBase.Font).Width
        End Get
    End Property

    Protected Overrides Sub OnLinkClicked(ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.OnLinkClicked(e)
        If URL <> "" Then Open(URL)
    End Sub

    ''' <summary>
    ''' Opens a document, folder or URL with the shell; off Windows with xdg-open, which Mono's
    ''' Process.Start never starts. A file that isn't there throws Win32Exception, as the shell does.
    ''' </summary>
    Public Shared Sub Open(ByVal target As String)
        Dim p As String = target.Replace("\"c, "/"c)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(target)
        ElseIf p.Contains("://") OrElse IO.File.Exists(p) OrElse IO.Directory.Exists(p) Then
            Process.Start(New ProcessStartInfo("xdg-open", """" & p & """") With {.UseShellExecute = False})
        Else
            Throw New ComponentModel.Win32Exception(2)
        End If
    End Sub
End Class
