''' <summary>
''' The link line of frmSimpleMessage: shows Text as a link and opens URL when clicked. Its callers
''' hand colours as OLE values and the font as a face name with a GDI character set.
''' </summary>
Public Class URLLink
    Inherits System.Windows.Forms.LinkLabel

    Public URL As String
    Private m_sFontName As String = "Arial"
    Private m_iCharset As Integer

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
        If URL <> "" Then Process.Start(URL)
    End Sub
End Class
