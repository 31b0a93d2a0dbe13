Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form

    Private WithEvents shpRubberBand As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents imgMainMenuPic As System.Windows.Forms.PictureBox
    Public WithEvents lblMenu As System.Windows.Forms.Label
    Friend WithEvents ucbtnAddLicense As Lab100PicButton
    Public WithEvents lblLicTitle As System.Windows.Forms.Label
    Public WithEvents lblLic As System.Windows.Forms.Label
    Friend WithEvents pnlLic As System.Windows.Forms.Panel
    Friend WithEvents txtLic As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuRemoveWorkstationsGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSelfAccessUAPGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuRemoveSelfAccessGroup As System.Windows.Forms.ToolStripButton
    Public WithEvents fHelpMenu As frmMenu
    Public WithEvents fMenu As frmMenu
    Private WithEvents fAudioSources As frmAudioSources
    Private WithEvents fVideoSources As frmVideoSources
    Private WithEvents fVideoConnections As frmVideoConnections
    Private WithEvents fMessageDLLError As Config.frmSimpleMessage
    Private WithEvents fProp As frmProperties
    Private WithEvents fSysinfo As frmSystemInfo
    Private WithEvents pnlSizeChange As System.Windows.Forms.Panel
    Private WithEvents pnlSizeChangeWidth As System.Windows.Forms.Panel
    Private WithEvents pnlSizeChangeHeight As System.Windows.Forms.Panel
    Private WithEvents picMaximize As System.Windows.Forms.PictureBox
End Class
