' Shows diagnostic details: the executable's last write time as its build date, plus links that
' open the log and configuration file in Notepad and the common documents folder in Explorer.
Imports System
Imports System.IO

Public Class frmSystemInfo
    Private Sub frmSystemInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fi As New FileInfo(Application.ExecutablePath)

        ' This is the file's last-modified timestamp, so copying or touching the executable
        ' changes the displayed date.
        lblBuildDate.Text = fi.LastWriteTime
    End Sub

    Private Sub lnkOpenLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenLog.LinkClicked
        ' Paths are wrapped in double quotes so names containing spaces reach Notepad as one
        ' argument.
        System.Diagnostics.Process.Start("Notepad.Exe", """" & APPLOG.FileName & """")
    End Sub

    Private Sub lnkOpenCoffile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenCoffile.LinkClicked
        System.Diagnostics.Process.Start("Notepad.Exe", """" & CONFIG_FILE_FULL_PATHNAME & """")
    End Sub

    Private Sub lnkOpenConfFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenConfFolder.LinkClicked
        System.Diagnostics.Process.Start("Explorer.Exe", """" & getCOMMON_DOC_DIR() & """")
    End Sub
End Class
