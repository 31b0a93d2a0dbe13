' Declares part of a form that also implements server-control and logging interfaces: a label and
' seventeen picture boxes declared WithEvents, plus a generator of successive multicast addresses.
' The generator reads and then advances a shared counter field, so each call's result depends on
' how many calls came before it.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports Scripting

Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Lab100_GUI.LBL100_Constants
Imports Pridelio.Lab100.VendorSpecific
Imports Pridelio.Lab100.SharedDefinitions

Imports CommunicationPlatform
Imports System.Windows.Forms
Imports System.Drawing.Imaging

Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements IServerControl
    Implements CommunicationPlatform.LocalLogger

    Public WithEvents lblPCControl As System.Windows.Forms.Label

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these boxes through Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox17 As System.Windows.Forms.PictureBox

    Public Function GetNextMulticastAddress() As String
        ' The counter is formatted before it is advanced, so a call returns the value that was
        ' current on entry.
        Dim strRet As String = String.Format(m_strMulticastFormat, m_bMulticastLastDigit)
        ' Mod 256 keeps the counter in Byte range: 255 plus 1 gives 256, which wraps to 0 instead
        ' of overflowing CByte.
        m_bMulticastLastDigit = CByte((m_bMulticastLastDigit + 1) Mod 256)
        Return strRet
    End Function

End Class
