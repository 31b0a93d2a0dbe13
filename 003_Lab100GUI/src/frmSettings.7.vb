Option Strict Off
Option Explicit On

''' <summary>
''' Takes the highlight of SetButtonHilit off every button of the Settings window but the one
''' named (for the advanced-option buttons, but the one at Index).
''' </summary>
Partial Friend Class frmSettings

    Private Sub UnHilitButtons(ByVal sName As String, ByVal Index As Short)
        Dim i As Integer
        Dim btn As Lab100PicButton

        If AdvancedButtons IsNot Nothing Then
            For i = 0 To AdvancedButtons.Length - 1
                btn = CType(AdvancedButtons.GetValue(i), Lab100PicButton)
                If btn IsNot Nothing AndAlso Not (sName = "ucBtnAdv" AndAlso i = Index) Then
                    btn.ButtonUpPicture = frmDigiLab.imgBtn500.Item(0).Image
                End If
            Next i
        End If

        For Each btn In New Lab100PicButton() {ucBtnDefault, ucBtnSheet0, ucBtnSheet1, ucBtnOK, ucBtnCancel, _
                ucBtnDefaultSeatingPlanClear, ucBtnDefaultSeatingPlanBrowse, ucBtnSelectFolderQuiz, ucBtnClearFolderQuiz, _
                ucBtnClearFolderSeatingPlan, ucBtnSelectFolderSeatingPlan, ucBtnSaveCurrent}
            If btn.Name <> sName Then btn.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
        Next btn

        For Each btn In New Lab100PicButton() {ucBtnSelectFolderStudentTrack, ucBtnDefaultFolderStudentTrack, _
                ucBtnClearFolderStudentTrack, ucBtnAddGrade, ucBtnRemoveGrade, ucBtnModifyGrade}
            If btn.Name <> sName Then
                ' a disabled button keeps its disabled picture, as in SetButtonHilit
                btn.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(IIf(btn.Enabled, 0, 3)).Image
            End If
        Next btn
    End Sub

End Class
