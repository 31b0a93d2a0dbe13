' Fills the settings form's twenty activity rows from the stored names in sActivityNames and the
' stored selections in cActivitySelected. Each row has a text box in txtActivity and a check box
' in chkActivity. A first pass disables and unchecks every control, and a second pass sets rows 1
' to 20 one by one. Where a stored name is empty, the row gets a default name, usually
' TRANSLATION.text with a fixed id. Whether a row may be enabled and checked depends on UI.Lab90,
' and for some rows also on MSU.Exists and bSTSMode. Row 17 depends instead on
' TRANSLATION.DefaultLanguage.
Option Explicit On
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms
Imports LMSystem
Imports SharedForms

Partial Friend Class frmSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Writes straight into the control arrays and returns nothing. The result depends only on the
    ''' stored arrays and the flags it reads, so calling it again rebuilds the same state.
    ''' </summary>
    Private Sub loadAcivityNames()

        ' Holds the negation of UI.Lab90, so rows gated by this local are enabled only when
        ' UI.Lab90 is False.
        Dim Lab90 As Boolean = Not UI.Lab90

        Dim i As Short
        ' Resets every control in the array, including any past index 19. The second loop never
        ' reaches those, so they keep this disabled, unchecked state.
        For i = 0 To txtActivity.Count - 1
            txtActivity(i).Enabled = False
            chkActivity(i).Enabled = False
            chkActivity(i).Checked = False
        Next i

        ' Reads indices 0 to 19 from all four arrays, so each must hold at least twenty entries.
        ' Select Case uses i + 1, so the cases are 1-based row numbers, and their order in the
        ' list does not matter.
        For i = 0 To 19
            Select Case i + 1
                Case 2
                    ' An empty stored name means the row has no saved state, so it gets a default
                    ' name and is checked. Otherwise the saved name and selection are used.
                    ' Example: sActivityNames(1) = "" gives text TRANSLATION.text(11000, "") and a
                    ' ticked box.
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11000, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                    txtActivity(i).Enabled = True
                    chkActivity(i).Enabled = True

                Case 3
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11001, ""), sActivityNames(i))
                    ' In a gated row, And with Lab90 overrides the saved selection. Example: if
                    ' cActivitySelected(2) is True and UI.Lab90 is True, Lab90 is False, so the
                    ' box ends unchecked and disabled.
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 4
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11002, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 5
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11003, ""), sActivityNames(i))
                    ' Like row 2, this row is always enabled, whatever UI.Lab90 holds.
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                    txtActivity(i).Enabled = True
                    chkActivity(i).Enabled = True

                Case 9
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11007, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                    txtActivity(i).Enabled = True
                    chkActivity(i).Enabled = True

                Case 6
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11004, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                    txtActivity(i).Enabled = True
                    chkActivity(i).Enabled = True

                Case 7
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11005, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 8
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11006, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 10
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11009, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 11
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11010, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                    txtActivity(i).Enabled = True
                    chkActivity(i).Enabled = True

                Case 1
                    ' Row 1 takes its default from the constant METHOD_NAME_AP_EXAM rather than
                    ' from a translation id.
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", METHOD_NAME_AP_EXAM, sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 17
                    ' Row 17 is shown only when the default language is Finnish, and then it
                    ' behaves like an ungated row with a fixed literal default name.
                    If TRANSLATION.DefaultLanguage = Lab_Localization_Language.Finnish Then
                        txtActivity(i).Text = IIf(sActivityNames(i) = "", "YKI Testi", sActivityNames(i))
                        chkActivity(i).Checked = IIf(sActivityNames(i) = "", True, cActivitySelected(i))
                        txtActivity(i).Enabled = True
                        chkActivity(i).Enabled = True
                        ' Visible is set back to True here because the Else branch hides these
                        ' controls, and an earlier call may have run it.
                        txtActivity(i).Visible = True
                        chkActivity(i).Visible = True
                    Else
                        ' A hidden row is forced unchecked, so it cannot count as selected. It
                        ' keeps the disabled state from the reset pass, and its text is left as it
                        ' was.
                        chkActivity(i).Checked = False
                        txtActivity(i).Visible = False
                        chkActivity(i).Visible = False
                    End If

                Case 16
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11015, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 12
                    ' Row 12 additionally needs MSU.Exists, so it stays off when UI.Lab90 is True
                    ' or MSU.Exists is False.
                    Dim enableP As Boolean = Lab90 And MSU.Exists
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11011, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", enableP, cActivitySelected(i) And enableP)
                    txtActivity(i).Enabled = enableP
                    chkActivity(i).Enabled = enableP

                Case 13
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11012, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 14
                    ' Rows 14 and 15 also require bSTSMode, so all three conditions must hold
                    ' before the row can be enabled or checked.
                    Dim enable12 As Boolean = Lab90 And MSU.Exists And bSTSMode
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11013, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", enable12, cActivitySelected(i) And enable12)
                    txtActivity(i).Enabled = enable12
                    chkActivity(i).Enabled = enable12

                Case 15
                    Dim enable13 As Boolean = Lab90 And MSU.Exists And bSTSMode
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11014, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", enable13, cActivitySelected(i) And enable13)
                    txtActivity(i).Enabled = enable13
                    chkActivity(i).Enabled = enable13

                Case 18
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11017, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                Case 19
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11018, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90

                ' Index 19 is the last row the loop sets, so the arrays must reach at least this
                ' index.
                Case 20
                    txtActivity(i).Text = IIf(sActivityNames(i) = "", TRANSLATION.text(11019, ""), sActivityNames(i))
                    chkActivity(i).Checked = IIf(sActivityNames(i) = "", Lab90, cActivitySelected(i) And Lab90)
                    txtActivity(i).Enabled = Lab90
                    chkActivity(i).Enabled = Lab90
            End Select
        Next i
    End Sub

#End Region

End Class
