' Shows a busy window with a translated title strip and an animated picture from the application
' folder; UpdateData ends it by raising UnloadWindow for subscribers, then hiding rather than
' closing the form.
Option Strict Off
Option Explicit On

Imports Lab100_GUI.modMain


Friend Class frmInfinityProgressbar
	Inherits System.Windows.Forms.Form

    Public Event UnloadWindow()

    ''' <summary>
    ''' The argument is ignored; raising the event first lets handlers run while the form is still
    ''' visible.
    ''' </summary>
    Sub UpdateData(ByRef str_Renamed As String)
        RaiseEvent UnloadWindow()
        Me.Visible = False
    End Sub

    Private Sub frmInfinityProgressbar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim str As String


        Me.lblTitle.Font = New Font(LANGUAGE.CurrentFont, Me.lblTitle.Font.Size)
        Me.lblTitle.Text = TRANSLATION.text(10699, "")
        Me.lblTitle.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        ' RGB puts red in the low byte, the order FromOle reads, so the channels pass through
        ' unchanged.
        Me.lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
        Me.lblTitle.Width = Me.Width ' just to fit the form

        ' Joined by the system's separator: the image loader takes no "\" for "/" here.
        str = IO.Path.Combine(My.Application.Info.DirectoryPath, "cane.gif")
        ' FromFile throws if the GIF is missing, which fails the form's load.
        PictureBox1.Image = Image.FromFile(str)
        PictureBox1.BackgroundImage = Nothing
    End Sub

    Private Sub WebBrowser1_BeforeScriptExecute(ByVal pDispWindow As Object)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        Dim str2 As String
        Dim str As String = eventArgs.Url.ToString

        Dim finalPath As String = "file:///" & My.Application.Info.DirectoryPath & "\cane.gif"
        ' Escaping spaces keeps the unquoted src attribute below in one piece.
        finalPath = Replace(finalPath, " ", "%20")

        str2 = "<br /><center><img src=" & finalPath & " ></center>"
    End Sub

    Private Sub WebBrowser1_DownloadComplete()
    End Sub


End Class
