Option Strict Off
Option Explicit On

''' <summary>
''' The sessions' status bars (frmStatusBar, one a session in UI.cStatusBars).
''' </summary>
Module modStatusBar

    ''' <summary>
    ''' Shows the status bars of the open sessions one under the other in the strip under the
    ''' session panel (the 518 pixels from imgBorderRight's top that CreateMethodForm gives the tab
    ''' strip and the method form), the active session's bar in front, and refreshes its texts.
    ''' </summary>
    Public Sub UpdateStatusBar(ByVal sActiveTab As String)
        Dim oBar As frmStatusBar
        Dim lTop As Integer = frmDigiLab.Top + frmDigiLab.imgBorderRight.Top + 518
        For Each oBar In UI.cStatusBars
            oBar.Top = lTop
            lTop = lTop + oBar.Height
            oBar.StayOnTop = (CStr(oBar.m_ID) = sActiveTab)
        Next oBar
        SetStatusTexts()
    End Sub

End Module
