' Shows the items of the podcast RSS file, downloaded by FTP with the server and login from the
' settings. It writes the feed back after an item is removed, or when a new empty feed is made.
' ReadFeed keeps the parsed document in m_oDoc and stores each item's XML node in its row's Tag,
' so Remove takes that node out of the same document and uploads the whole document again. Each
' action ends either by reading the feed again or by showing a status text through ShowResult. The
' read's result also decides which buttons are enabled.
Option Strict Off
Option Explicit On

Imports System.Xml

''' <summary>
''' Manages the podcast feed on the podcast server of the settings: lists the items of the RSS
''' file, removes an item with its file, and makes a new, empty RSS file where there is none.
''' Close raises CloseWindow, which the main window handles by closing this one.
''' UI.bRSSFeedManagerWindowVisible is True while it is open.
''' </summary>
Friend Class frmRSSFeedManager
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Mouse position inside the title label at the last left-button press; dragging keeps this
	''' point under the mouse.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event CloseWindow()

	''' <summary>
	''' The feed as last read. It is Nothing when the download or parsing failed, and ReadFeed then
	''' disables Remove.
	''' </summary>
	Private m_oDoc As XmlDocument

	Private Sub frmRSSFeedManager_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Set on Load and cleared in FormClosed.
		UI.bRSSFeedManagerWindowVisible = True
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(11212, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		With lblStatus
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		End With
		lvItems.Columns(0).Text = TRANSLATION.text(11216, "")
		lvItems.Columns(1).Text = TRANSLATION.text(11227, "")
		ucPicBtnRefresh.Caption = TRANSLATION.text(11229, "")
		ucPicBtnRemove.Caption = TRANSLATION.text(11228, "")
		ucPicBtnNewRSS.Caption = TRANSLATION.text(11230, "")
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		For Each oBtn As Lab100PicButton In New Lab100PicButton() {ucPicBtnRefresh, ucPicBtnRemove, ucPicBtnNewRSS, ucPicBtnClose}
			oBtn.FontName = LANGUAGE.CurrentFont
			SetButtonProperties(oBtn, 1000)
		Next
		If UI.bRightToLeft Then
			Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
			Me.RightToLeftLayout = True
		End If
	End Sub

	Private Sub frmRSSFeedManager_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		' Reading in Shown instead of Load lets the window appear, with its wait cursor, before
		' the download runs.
		ReadFeed()
	End Sub

	Private Sub frmRSSFeedManager_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		UI.bRSSFeedManagerWindowVisible = False
		For Each oBtn As Lab100PicButton In New Lab100PicButton() {ucPicBtnRefresh, ucPicBtnRemove, ucPicBtnNewRSS, ucPicBtnClose}
			oBtn.FreeMemory()
		Next
	End Sub

	''' <summary>Reads the RSS file from the server and lists its items.</summary>
	Private Sub ReadFeed()
		Dim sRSS As String = Nothing
		Dim lRetVal As Integer
		Dim oItem As System.Windows.Forms.ListViewItem
		Dim oEnclosure As XmlElement

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		lvItems.Items.Clear()
		' Cleared first so that after a failed read Remove finds no document from an earlier read.
		m_oDoc = Nothing
		' The downloaded text comes back in sRSS.
		lRetVal = frmRSSPodcastBG.FtpDownload(UI.sPodcastServerAddress, UI.sPodcastServerPort, UI.sPodcastLoginName, UI.sPodcastLoginPassword, UI.sPodcastRSSPath, sRSS)
		If lRetVal = frmRSSPodcastBG.PODCAST_OK Then
			Try
				m_oDoc = New XmlDocument
				m_oDoc.LoadXml(sRSS)
				' Only item elements directly under /rss/channel are listed; an item with no title
				' gets an empty name.
				For Each oNode As XmlNode In m_oDoc.SelectNodes("/rss/channel/item")
					oItem = lvItems.Items.Add(NodeText(oNode, "title"))
					oEnclosure = oNode.SelectSingleNode("enclosure")
					If oEnclosure Is Nothing Then
						oItem.SubItems.Add("")
					Else
						oItem.SubItems.Add(oEnclosure.GetAttribute("url"))
					End If
					' The row keeps its own node, so Remove needs no search through the document.
					oItem.Tag = oNode
				Next
				lRetVal = frmRSSPodcastBG.PODCAST_OK
			Catch ex As XmlException
				' Text that is not well-formed XML leaves no document, so Remove stays disabled.
				m_oDoc = Nothing
				lRetVal = frmRSSPodcastBG.PODCAST_ERR_XML
			End Try
		ElseIf lRetVal = frmRSSPodcastBG.PODCAST_ERR_UPLOAD Then
			' An ERR_UPLOAD result from the download is shown as a missing RSS file. That is the
			' only result that enables the New RSS button.
			lRetVal = frmRSSPodcastBG.PODCAST_ERR_RSS_MISSING
		End If
		ShowResult(lRetVal)
		ucPicBtnNewRSS.Enabled = (lRetVal = frmRSSPodcastBG.PODCAST_ERR_RSS_MISSING)
		ucPicBtnRemove.Enabled = Not m_oDoc Is Nothing
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	Private Shared Function NodeText(ByVal oNode As XmlNode, ByVal sName As String) As String
		Dim oChild As XmlNode = oNode.SelectSingleNode(sName)
		' A missing child gives an empty string, not Nothing.
		If oChild Is Nothing Then Return ""
		Return oChild.InnerText
	End Function

	''' <summary>The texts of the podcast window's results.</summary>
	Private Sub ShowResult(ByVal lRetVal As Integer)
		Select Case lRetVal
			Case frmRSSPodcastBG.PODCAST_OK : lblStatus.Text = TRANSLATION.text(11222, "")
			Case frmRSSPodcastBG.PODCAST_ERR_XML : lblStatus.Text = TRANSLATION.text(11234, "")
			Case frmRSSPodcastBG.PODCAST_ERR_RSS_MISSING : lblStatus.Text = TRANSLATION.text(11238, "")
			Case frmRSSPodcastBG.PODCAST_ERR_LOGIN : lblStatus.Text = TRANSLATION.text(11237, "")
			Case frmRSSPodcastBG.PODCAST_ERR_CONNECTION : lblStatus.Text = TRANSLATION.text(11235, "")
			' Any code not listed, such as ERR_UPLOAD from an upload, gets the general error text.
			Case Else : lblStatus.Text = TRANSLATION.text(11236, "")
		End Select
	End Sub

	''' <summary>
	''' Takes the selected item out of the feed and deletes its file from the FTP folder of the
	''' podcast directory whose internet address the file's address starts with.
	''' </summary>
	Private Sub ucPicBtnRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnRemove.Click
		Dim oNode As XmlNode
		Dim sUrl As String
		Dim sDirs As String
		Dim asFields() As String
		Dim lRetVal As Integer

		' Needs a feed that was read and a selected row.
		If m_oDoc Is Nothing Or lvItems.SelectedItems.Count = 0 Then Exit Sub
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		oNode = lvItems.SelectedItems(0).Tag
		sUrl = lvItems.SelectedItems(0).SubItems(1).Text
		' The eight settings values are joined back into one string and split into "|"-separated
		' records of ";"-separated fields: field 0 is matched against the start of the file's
		' address and field 1 names the FTP folder.
		sDirs = UI.sPodcastDirs1 & UI.sPodcastDirs2 & UI.sPodcastDirs3 & UI.sPodcastDirs4 & UI.sPodcastDirs5 & UI.sPodcastDirs6 & UI.sPodcastDirs7 & UI.sPodcastDirs8
		For Each sRecord As String In Split(sDirs, "|")
			' Appending ";;" gives at least three fields, so a record with no ";" still has fields
			' 1 and 2, both empty.
			asFields = Split(sRecord & ";;", ";")
			If sUrl <> "" And Trim(asFields(0)) <> "" And sUrl.StartsWith(asFields(0)) Then
				' The first matching record wins. Its field 1 plus the last segment of the address
				' gives the path that is deleted: for an address ending in /a.mp3 and a field 1 of
				' pod, that is pod/a.mp3.
				frmRSSPodcastBG.FtpDelete(UI.sPodcastServerAddress, UI.sPodcastServerPort, UI.sPodcastLoginName, UI.sPodcastLoginPassword, asFields(1) & "/" & Mid(sUrl, InStrRev(sUrl, "/") + 1))
				Exit For
			End If
		Next
		' The node is removed from the feed whether or not a matching record was found.
		oNode.ParentNode.RemoveChild(oNode)
		' The whole edited document is uploaded as UTF-8 to the same RSS path it was read from.
		lRetVal = frmRSSPodcastBG.FtpUpload(UI.sPodcastServerAddress, UI.sPodcastServerPort, UI.sPodcastLoginName, UI.sPodcastLoginPassword, UI.sPodcastRSSPath, System.Text.Encoding.UTF8.GetBytes(m_oDoc.OuterXml))
		Me.Cursor = System.Windows.Forms.Cursors.Default
		If lRetVal = frmRSSPodcastBG.PODCAST_OK Then
			' On success the feed is read again, so the list shows what is now on the server.
			ReadFeed()
		Else
			ShowResult(lRetVal)
		End If
	End Sub

	''' <summary>Puts an RSS file with an empty channel where the settings point.</summary>
	Private Sub ucPicBtnNewRSS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnNewRSS.Click
		Dim oDoc As New XmlDocument
		Dim oChannel As XmlElement
		Dim lRetVal As Integer

		' Builds an rss element with version 2.0 and a channel holding empty title, link and
		' description elements; only the title is given a translated text.
		oDoc.AppendChild(oDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
		oDoc.AppendChild(oDoc.CreateElement("rss"))
		oDoc.DocumentElement.SetAttribute("version", "2.0")
		oChannel = oDoc.CreateElement("channel")
		oDoc.DocumentElement.AppendChild(oChannel)
		For Each sName As String In New String() {"title", "link", "description"}
			oChannel.AppendChild(oDoc.CreateElement(sName))
		Next
		oChannel.SelectSingleNode("title").InnerText = TRANSLATION.text(11240, "")
		' Uploaded to the path ReadFeed downloads from, then read back so the list and buttons
		' reflect the new file.
		lRetVal = frmRSSPodcastBG.FtpUpload(UI.sPodcastServerAddress, UI.sPodcastServerPort, UI.sPodcastLoginName, UI.sPodcastLoginPassword, UI.sPodcastRSSPath, System.Text.Encoding.UTF8.GetBytes(oDoc.OuterXml))
		If lRetVal = frmRSSPodcastBG.PODCAST_OK Then
			ReadFeed()
		Else
			ShowResult(lRetVal)
		End If
	End Sub

	Private Sub ucPicBtnRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnRefresh.Click
		ReadFeed()
	End Sub

	Private Sub ucPicBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnClose.Click
		RaiseEvent CloseWindow()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Moves the window by how far the mouse is from the press point, so the grabbed spot
			' stays under the cursor.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
