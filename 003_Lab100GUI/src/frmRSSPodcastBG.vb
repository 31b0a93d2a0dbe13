' Publishes a master track to a podcast server over FTP on a BackgroundWorker and reports a result
' code. SetPodcast stores the parameters, Shown starts the worker, and DoWork runs Publish: it
' uploads the file, downloads the RSS file, inserts a new first item through AddRSSItem and
' uploads the RSS text back. RunWorkerCompleted runs on the UI thread and raises PodcastFinished
' unless the publication was cancelled. Cancel sets m_bCancelled, which Publish checks between
' steps, so a transfer under way still finishes. Each FTP helper builds its request through
' FtpRequest and turns any exception into a code through FtpErrorCode.
Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Xml

''' <summary>
''' Publishes a saved master track as a podcast while it shows a wait message: the file goes by
''' FTP to the remote directory of the podcast server, and an item for it (title, description
''' and the file's internet address) is added to the RSS file on the server. The caller sets
''' the captions and SetPodcast before ShowDialog; PodcastFinished gives 0 or one of the error
''' codes below, and the button raises ButtonPressed(0), which cancels. The caller closes the
''' window in both handlers. The FTP and RSS helpers are shared with frmRSSFeedManager.
''' </summary>
Friend Class frmRSSPodcastBG
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Result codes of Publish and the shared FTP helpers: zero for success, negatives for errors.
	''' </summary>
	Public Const PODCAST_OK As Integer = 0
	Public Const PODCAST_ERR_CONNECTION As Integer = -1
	Public Const PODCAST_ERR_UPLOAD As Integer = -2
	Public Const PODCAST_ERR_LOGIN As Integer = -3
	Public Const PODCAST_ERR_RSS_MISSING As Integer = -4
	''' <summary>
	''' Given by Publish when AddRSSItem returns Nothing.
	''' </summary>
	Public Const PODCAST_ERR_XML As Integer = -10

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event ButtonPressed(ByRef iButtonID As Short)
	Public Event PodcastFinished(ByRef retval As Integer)

	Private m_sServer As String
	Private m_sLogin As String
	Private m_sPassword As String
	Private m_sPort As String
	Private m_sRSSPath As String
	Private m_sInetDir As String
	Private m_sRemoteDir As String
	Private m_sFile As String
	Private m_sTitle As String
	Private m_sDescription As String
	Private m_sMimeType As String
	''' <summary>
	''' Byte size from the caller, written unchanged as the enclosure length; it is not measured
	''' from the file here.
	''' </summary>
	Private m_lSize As Integer
	''' <summary>
	''' Set by Cancel on the UI thread; read by Publish on the worker and by RunWorkerCompleted.
	''' </summary>
	Private m_bCancelled As Boolean

	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		lblTitle.Text = sTitleCaption
	End Sub

	Public Sub SetMessage(ByRef sMessage As String)
		' Each underscore becomes a line break, so "Uploading_Please wait" shows on two lines.
		lblMessage.Text = Replace(sMessage, "_", vbCrLf)
	End Sub

	Public Sub SetButtonCaption(ByRef sButtonCaption As String)
		ucPicBtnCancel.Caption = sButtonCaption
	End Sub

	''' <summary>What to publish; the work starts when the window is shown.</summary>
	Public Sub SetPodcast(ByVal sServer As String, ByVal sLogin As String, ByVal sPassword As String, ByVal sPort As String, ByVal sRSSPath As String, ByVal sInetDir As String, ByVal sRemoteDir As String, ByVal sFile As String, ByVal sTitle As String, ByVal sDescription As String, ByVal sMimeType As String, ByVal lSize As Integer)
		' Stored as given; FtpRequest trims server and port when it builds each address.
		m_sServer = sServer
		m_sLogin = sLogin
		m_sPassword = sPassword
		m_sPort = sPort
		m_sRSSPath = sRSSPath
		m_sInetDir = sInetDir
		m_sRemoteDir = sRemoteDir
		m_sFile = sFile
		m_sTitle = sTitle
		m_sDescription = sDescription
		m_sMimeType = sMimeType
		m_lSize = lSize
	End Sub

	Private Sub frmRSSPodcastBG_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		With lblMessage
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		End With
		ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
		SetButtonProperties(ucPicBtnCancel, 1000)
		' Centres the button horizontally.
		ucPicBtnCancel.Left = (Me.ClientSize.Width - ucPicBtnCancel.Width) \ 2
	End Sub

	Private Sub frmRSSPodcastBG_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		' The IsBusy check keeps a second Shown event from starting the work twice.
		If Not bgwPodcast.IsBusy Then bgwPodcast.RunWorkerAsync()
	End Sub

	Private Sub bgwPodcast_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPodcast.DoWork
		' Runs on the worker thread, so Publish touches no controls; its code comes back as
		' e.Result.
		e.Result = Publish()
	End Sub

	Private Sub bgwPodcast_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPodcast.RunWorkerCompleted
		Dim lRetVal As Integer
		' A cancelled publication has already been closed by the caller.
		If m_bCancelled Or Me.IsDisposed Then Exit Sub
		' An exception that leaves Publish, such as ReadAllBytes failing on the local file (it
		' runs before FtpUpload's Try), arrives here as e.Error and is reported as
		' PODCAST_ERR_UPLOAD.
		If e.Error Is Nothing Then
			lRetVal = e.Result
		Else
			lRetVal = PODCAST_ERR_UPLOAD
		End If
		APPLOG.WriteLine("Podcast " & m_sFile & " finished: " & lRetVal)
		RaiseEvent PodcastFinished(lRetVal)
	End Sub

	''' <summary>Uploads the file, then adds its item to the RSS file.</summary>
	Private Function Publish() As Integer
		Dim lRetVal As Integer
		' Only the file name is used remotely: the upload path is the remote directory, "/", then
		' the name.
		Dim sName As String = System.IO.Path.GetFileName(m_sFile)
		Dim sRSS As String = Nothing
		Dim sUrl As String

		' Cancel is checked only after the upload returns.
		lRetVal = FtpUpload(m_sServer, m_sPort, m_sLogin, m_sPassword, m_sRemoteDir & "/" & sName, System.IO.File.ReadAllBytes(m_sFile))
		If lRetVal <> PODCAST_OK Or m_bCancelled Then Return lRetVal

		lRetVal = FtpDownload(m_sServer, m_sPort, m_sLogin, m_sPassword, m_sRSSPath, sRSS)
		' A file-level FTP error on the RSS path, such as a missing file, is reported as a missing
		' RSS file; connection and login codes pass through unchanged.
		If lRetVal = PODCAST_ERR_UPLOAD Then lRetVal = PODCAST_ERR_RSS_MISSING
		If lRetVal <> PODCAST_OK Or m_bCancelled Then Return lRetVal

		sUrl = m_sInetDir
		' A directory such as "a/pod" becomes "a/pod/", so the item's address is "a/pod/" plus the
		' file name.
		If Not sUrl.EndsWith("/") Then sUrl = sUrl & "/"
		sRSS = AddRSSItem(sRSS, m_sTitle, m_sDescription, sUrl & sName, m_lSize, m_sMimeType)
		If sRSS Is Nothing Then Return PODCAST_ERR_XML
		' The whole RSS file is replaced with UTF-8 text, the same encoding it was read in; this
		' upload's code is the result of Publish.
		Return FtpUpload(m_sServer, m_sPort, m_sLogin, m_sPassword, m_sRSSPath, System.Text.Encoding.UTF8.GetBytes(sRSS))
	End Function

	Private Shared Function FtpRequest(ByVal sServer As String, ByVal sPort As String, ByVal sLogin As String, ByVal sPassword As String, ByVal sPath As String, ByVal sMethod As String) As FtpWebRequest
		Dim sPortPart As String = ""
		' "& """ turns Nothing into an empty string; with no port the address has none, and FTP's
		' default port is used.
		If Trim(sPort & "") <> "" Then sPortPart = ":" & Trim(sPort)
		Dim oRequest As FtpWebRequest = CType(WebRequest.Create("ftp://" & Trim(sServer) & sPortPart & "/" & Replace(sPath, "\", "/").TrimStart("/"c)), FtpWebRequest)
		oRequest.Method = sMethod
		oRequest.Credentials = New NetworkCredential(sLogin, sPassword)
		' Binary mode sends the bytes unchanged.
		oRequest.UseBinary = True
		' 30000 milliseconds, i.e. 30 seconds.
		oRequest.Timeout = 30000
		Return oRequest
	End Function

	''' <summary>The error code of a failed FTP call: no connection, refused login, or the file.</summary>
	Private Shared Function FtpErrorCode(ByVal ex As Exception) As Integer
		Dim oResponse As FtpWebResponse
		If TypeOf ex Is WebException Then
			Select Case CType(ex, WebException).Status
				' The server was not reached at all, so no FTP reply exists.
				Case WebExceptionStatus.ConnectFailure, WebExceptionStatus.NameResolutionFailure, WebExceptionStatus.Timeout
					Return PODCAST_ERR_CONNECTION
			End Select
			oResponse = TryCast(CType(ex, WebException).Response, FtpWebResponse)
			If Not oResponse Is Nothing Then
				' A NotLoggedIn reply gives the login code; any other defined reply counts as a
				' file-level error.
				If oResponse.StatusCode = FtpStatusCode.NotLoggedIn Then Return PODCAST_ERR_LOGIN
				If oResponse.StatusCode <> FtpStatusCode.Undefined Then Return PODCAST_ERR_UPLOAD
			End If
		End If
		' A non-web exception, or a web exception without a defined FTP reply, counts as a
		' connection error.
		Return PODCAST_ERR_CONNECTION
	End Function

	Friend Shared Function FtpUpload(ByVal sServer As String, ByVal sPort As String, ByVal sLogin As String, ByVal sPassword As String, ByVal sPath As String, ByVal abData() As Byte) As Integer
		Try
			Dim oRequest As FtpWebRequest = FtpRequest(sServer, sPort, sLogin, sPassword, sPath, WebRequestMethods.Ftp.UploadFile)
			oRequest.ContentLength = abData.Length
			Using s As System.IO.Stream = oRequest.GetRequestStream()
				s.Write(abData, 0, abData.Length)
			End Using
			' GetResponse completes the transfer; a failing server reply is thrown here as a
			' WebException.
			oRequest.GetResponse().Close()
			Return PODCAST_OK
		Catch ex As Exception
			APPLOG.WriteLine("Podcast upload " & sPath & ": " & ex.Message)
			Return FtpErrorCode(ex)
		End Try
	End Function

	Friend Shared Function FtpDownload(ByVal sServer As String, ByVal sPort As String, ByVal sLogin As String, ByVal sPassword As String, ByVal sPath As String, ByRef sText As String) As Integer
		Try
			Dim oRequest As FtpWebRequest = FtpRequest(sServer, sPort, sLogin, sPassword, sPath, WebRequestMethods.Ftp.DownloadFile)
			Using oResponse As WebResponse = oRequest.GetResponse()
				Using r As New System.IO.StreamReader(oResponse.GetResponseStream(), System.Text.Encoding.UTF8)
					' sText is assigned only on success; on failure the caller's value stays as it
					' was.
					sText = r.ReadToEnd()
				End Using
			End Using
			Return PODCAST_OK
		Catch ex As Exception
			APPLOG.WriteLine("Podcast download " & sPath & ": " & ex.Message)
			Return FtpErrorCode(ex)
		End Try
	End Function

	Friend Shared Function FtpDelete(ByVal sServer As String, ByVal sPort As String, ByVal sLogin As String, ByVal sPassword As String, ByVal sPath As String) As Integer
		Try
			' Returns the same codes as FtpUpload, through FtpErrorCode.
			FtpRequest(sServer, sPort, sLogin, sPassword, sPath, WebRequestMethods.Ftp.DeleteFile).GetResponse().Close()
			Return PODCAST_OK
		Catch ex As Exception
			APPLOG.WriteLine("Podcast delete " & sPath & ": " & ex.Message)
			Return FtpErrorCode(ex)
		End Try
	End Function

	''' <summary>The RSS text with a new first item; Nothing if the text is not an RSS channel.</summary>
	Friend Shared Function AddRSSItem(ByVal sRSS As String, ByVal sTitle As String, ByVal sDescription As String, ByVal sUrl As String, ByVal lSize As Integer, ByVal sMimeType As String) As String
		Try
			Dim oDoc As New XmlDocument
			' Malformed text makes LoadXml throw an XmlException, caught below.
			oDoc.LoadXml(sRSS)
			Dim oChannel As XmlNode = oDoc.SelectSingleNode("/rss/channel")
			' Well-formed XML without /rss/channel also yields Nothing.
			If oChannel Is Nothing Then Return Nothing
			Dim oItem As XmlElement = oDoc.CreateElement("item")
			AddElement(oItem, "title", sTitle)
			AddElement(oItem, "description", sDescription)
			' The guid is the file's address, the same as the enclosure url.
			AddElement(oItem, "guid", sUrl)
			' UTC time with the invariant culture, so day and month names are English in any
			' locale, followed by " GMT".
			AddElement(oItem, "pubDate", Now.ToUniversalTime().ToString("ddd, dd MMM yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & " GMT")
			Dim oEnclosure As XmlElement = oDoc.CreateElement("enclosure")
			oEnclosure.SetAttribute("url", sUrl)
			oEnclosure.SetAttribute("length", CStr(lSize))
			oEnclosure.SetAttribute("type", sMimeType)
			oItem.AppendChild(oEnclosure)
			' New items come first, as feed readers list them.
			Dim oFirst As XmlNode = oChannel.SelectSingleNode("item")
			If oFirst Is Nothing Then
				oChannel.AppendChild(oItem)
			Else
				oChannel.InsertBefore(oItem, oFirst)
			End If
			Return oDoc.OuterXml
		Catch ex As XmlException
			APPLOG.WriteLine("Podcast RSS: " & ex.Message)
			Return Nothing
		End Try
	End Function

	Private Shared Sub AddElement(ByVal oParent As XmlElement, ByVal sName As String, ByVal sText As String)
		Dim oElement As XmlElement = oParent.OwnerDocument.CreateElement(sName)
		' "& """ turns Nothing into empty text, so the element is still written.
		oElement.InnerText = sText & ""
		oParent.AppendChild(oElement)
	End Sub

	Private Sub frmRSSPodcastBG_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnCancel.FreeMemory()
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		' Set before the event, so RunWorkerCompleted later raises nothing for a window its caller
		' has already closed.
		m_bCancelled = True
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Same drag move as in the other windows: the press offset keeps the grabbed point
			' under the cursor.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
