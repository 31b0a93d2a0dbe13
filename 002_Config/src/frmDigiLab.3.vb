' Declares, as one part of a partial Windows Forms form class, the public picture box and label
' fields the form holds, with no logic of its own. Each field is WithEvents, so any method in the
' class that names it in a Handles clause is hooked to that control's events, and assigning a new
' control to the field moves those handlers onto it. Fields stay Nothing until a control is
' assigned, so event handling through a field begins only once it is set.
Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numbered names such as _imgScrollArrowUp_0 and _imgScrollArrowUp_1 are separate fields that
    ''' share a stem. The language does not index them, so code must name each one on its own.
    ''' </summary>
    Public WithEvents _imgScrollArrowUp_1 As PictureBox
    Public WithEvents _imgScrollArrowUp_0 As PictureBox
    Public WithEvents _imgScrollArrowDown_0 As PictureBox
    Public WithEvents _imgScrollArrowDown_1 As PictureBox
    ''' <summary>
    ''' Labels are plain fields too. Public access lets code outside the form read or replace them,
    ''' and replacing one also moves any Handles-bound events.
    ''' </summary>
    Public WithEvents lblVersions As Label
    Public WithEvents lblMSUVer As Label
    Public WithEvents lblMSU As Label
    Public WithEvents lblCUVer As Label
    Public WithEvents lblCU As Label
    Public WithEvents lblSMVer As Label
    Public WithEvents lblSM As Label
    Public WithEvents lblEliceVer As Label
    Public WithEvents lblElice As Label
    Public WithEvents imgBorderRight As PictureBox
    Public WithEvents lblTeacherPair As Label
    Public WithEvents lblTeacherName As Label
    Public WithEvents _imgMBClose_2 As PictureBox
    Public WithEvents _imgMBClose_1 As PictureBox
    Public WithEvents _imgMBClose_0 As PictureBox
    Public WithEvents _imgMBClose_3 As PictureBox
    Public WithEvents _imgBtnCloseSes_3 As PictureBox
    Public WithEvents _imgBtnCloseSes_2 As PictureBox
    ''' <summary>
    ''' Each _imgBtn group and _imgBtnCloseSes runs from suffix 0 to 3, with higher numbers declared
    ''' first. Declaration order does not change behaviour.
    ''' </summary>
    Public WithEvents _imgBtn3300_3 As PictureBox
    Public WithEvents _imgBtn3300_2 As PictureBox
    Public WithEvents _imgBtn2700_3 As PictureBox
    Public WithEvents _imgBtn2700_2 As PictureBox
    Public WithEvents _imgBtn2000_3 As PictureBox
    Public WithEvents _imgBtn2000_2 As PictureBox
    Public WithEvents _imgBtn1500_3 As PictureBox
    Public WithEvents _imgBtn1500_2 As PictureBox
    Public WithEvents _imgBtn1000_3 As PictureBox
    Public WithEvents _imgBtn1000_2 As PictureBox
    Public WithEvents imgICOSource As PictureBox
    Public WithEvents imgICOAnswer As PictureBox
    Public WithEvents _imgBtn3300_1 As PictureBox
    Public WithEvents _imgDD_1 As PictureBox
    Public WithEvents _imgDD_2 As PictureBox
    Public WithEvents _imgDD_3 As PictureBox
    Public WithEvents _imgDD_0 As PictureBox
    Public WithEvents _imgBtn2700_1 As PictureBox
    Public WithEvents _imgBtn2700_0 As PictureBox
    Public WithEvents _imgBtnCloseSes_1 As PictureBox
    Public WithEvents _imgBtnCloseSes_0 As PictureBox
    Public WithEvents _imgBtn3300_0 As PictureBox
    Public WithEvents imgICOGroupSelect As PictureBox
    Public WithEvents _imgBtn2000_1 As PictureBox
    Public WithEvents _imgBtn1500_1 As PictureBox
    Public WithEvents _imgBtn1000_1 As PictureBox
    ''' <summary>
    ''' _imgStudRec has eight fields, 0 to 7, while _imgStud has nine, 0 to 8, so the two sets
    ''' differ by one.
    ''' </summary>
    Public WithEvents _imgStudRec_7 As PictureBox
    Public WithEvents _imgStudRec_6 As PictureBox
    Public WithEvents _imgStudRec_5 As PictureBox
    Public WithEvents _imgStudRec_4 As PictureBox
    Public WithEvents _imgStudRec_3 As PictureBox
    Public WithEvents _imgStudRec_2 As PictureBox
    Public WithEvents _imgStudRec_1 As PictureBox
    Public WithEvents _imgStudRec_0 As PictureBox
    Public WithEvents _imgMainMenu_2 As PictureBox
    Public WithEvents _imgMainMenu_1 As PictureBox
    Public WithEvents _imgMainMenu_0 As PictureBox
    Public WithEvents imgCornerUpLeft As PictureBox
    Public WithEvents _imgStud_8 As PictureBox
    Public WithEvents _imgStud_7 As PictureBox
    Public WithEvents _imgStud_6 As PictureBox
    Public WithEvents _imgStud_5 As PictureBox
    Public WithEvents _imgStud_4 As PictureBox
    Public WithEvents _imgStud_3 As PictureBox
    Public WithEvents _imgStud_2 As PictureBox
    Public WithEvents _imgStud_1 As PictureBox
    Public WithEvents _imgStud_0 As PictureBox
    Public WithEvents imgICOMoveWindow As PictureBox
    Public WithEvents _imgBtn1000_0 As PictureBox
    Public WithEvents _imgBtn2000_0 As PictureBox
    Public WithEvents _imgBtn1500_0 As PictureBox
    ''' <summary>
    ''' imgStretchA and imgStretchC stand alone rather than forming a numbered set.
    ''' </summary>
    Public WithEvents imgStretchA As PictureBox
    Public WithEvents imgStretchC As PictureBox
End Class
