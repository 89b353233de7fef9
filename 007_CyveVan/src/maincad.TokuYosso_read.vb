' Syncs twenty radio buttons, 特殊A through 特殊T, with the twenty rows of KabeYoso: row i drives the
' button whose letter is i places after A. A row whose column 6 parses above zero enables its
' button and gets a tooltip built from columns 0–6; any other row disables its button and clears
' its tooltip. Both branches set Enabled and the tooltip, so calling it again after KabeYoso
' changes fully refreshes all twenty buttons and leaves nothing stale.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KabeYoso must already be filled and indexable as (0–19, 0–6) when this runs, or the lookups
    ''' throw.
    ''' </summary>
    Private Sub TokuYosso_read()

        Dim i As Integer
        ' Both locals are rebuilt from scratch for each enabled row, so no text or sum carries
        ' over between rows.
        Dim 倍率 As Single = 0
        Dim strHint As String = ""

        For i = 0 To 19
            ' Val reads only a leading number and yields 0 for blank or non-numeric text, so such
            ' rows, and rows at zero or below, take the disabling branch.
            If Val(KabeYoso(i, 6)) > 0 Then
                倍率 = Val(KabeYoso(i, 3)) + Val(KabeYoso(i, 4)) + Val(KabeYoso(i, 5))
                ' With column 6 at "2.5" and the sum above, the first line reads "壁倍率: 2.50  Ｎ値用:
                ' 1.50". That line always ends in a line break, even when columns 0–2 are all
                ' empty.
                strHint = "壁倍率: " & Format(Val(KabeYoso(i, 6)), "0.00") & "  Ｎ値用: " & Format(倍率, "0.00") _
                                                            & vbCrLf
                ' Each non-empty text column is indented two spaces. A line break follows it only
                ' when a later column is non-empty, so empty columns leave no blank lines and the
                ' hint has no trailing break after its last text line.
                If KabeYoso(i, 0) <> "" Then
                    strHint = strHint & "  " & KabeYoso(i, 0)
                    If KabeYoso(i, 1) <> "" Or KabeYoso(i, 2) <> "" Then strHint = strHint & vbCrLf
                End If
                If KabeYoso(i, 1) <> "" Then
                    strHint = strHint & "  " & KabeYoso(i, 1)
                    If KabeYoso(i, 2) <> "" Then strHint = strHint & vbCrLf
                End If
                If KabeYoso(i, 2) <> "" Then strHint = strHint & "  " & KabeYoso(i, 2)
                ' The index-to-button mapping is spelled out case by case. Adding or reordering
                ' buttons means changing both this Select and the one in the Else branch.
                Select Case i
                    Case 0 : RadioButton特殊A.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊A, strHint)
                    Case 1 : RadioButton特殊B.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊B, strHint)
                    Case 2 : RadioButton特殊C.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊C, strHint)
                    Case 3 : RadioButton特殊D.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊D, strHint)
                    Case 4 : RadioButton特殊E.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊E, strHint)
                    Case 5 : RadioButton特殊F.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊F, strHint)
                    Case 6 : RadioButton特殊G.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊G, strHint)
                    Case 7 : RadioButton特殊H.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊H, strHint)
                    Case 8 : RadioButton特殊I.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊I, strHint)
                    Case 9 : RadioButton特殊J.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊J, strHint)
                    Case 10 : RadioButton特殊K.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊K, strHint)
                    Case 11 : RadioButton特殊L.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊L, strHint)
                    Case 12 : RadioButton特殊M.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊M, strHint)
                    Case 13 : RadioButton特殊N.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊N, strHint)
                    Case 14 : RadioButton特殊O.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊O, strHint)
                    Case 15 : RadioButton特殊P.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊P, strHint)
                    Case 16 : RadioButton特殊Q.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊Q, strHint)
                    Case 17 : RadioButton特殊R.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊R, strHint)
                    Case 18 : RadioButton特殊S.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊S, strHint)
                    Case 19 : RadioButton特殊T.Enabled = True : ToolTip1.SetToolTip(RadioButton特殊T, strHint)
                End Select
            Else
                ' Disabled buttons get an empty tooltip, so a hint from an earlier call does not
                ' linger.
                Select Case i
                    Case 0 : RadioButton特殊A.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊A, "")
                    Case 1 : RadioButton特殊B.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊B, "")
                    Case 2 : RadioButton特殊C.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊C, "")
                    Case 3 : RadioButton特殊D.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊D, "")
                    Case 4 : RadioButton特殊E.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊E, "")
                    Case 5 : RadioButton特殊F.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊F, "")
                    Case 6 : RadioButton特殊G.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊G, "")
                    Case 7 : RadioButton特殊H.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊H, "")
                    Case 8 : RadioButton特殊I.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊I, "")
                    Case 9 : RadioButton特殊J.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊J, "")
                    Case 10 : RadioButton特殊K.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊K, "")
                    Case 11 : RadioButton特殊L.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊L, "")
                    Case 12 : RadioButton特殊M.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊M, "")
                    Case 13 : RadioButton特殊N.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊N, "")
                    Case 14 : RadioButton特殊O.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊O, "")
                    Case 15 : RadioButton特殊P.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊P, "")
                    Case 16 : RadioButton特殊Q.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊Q, "")
                    Case 17 : RadioButton特殊R.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊R, "")
                    Case 18 : RadioButton特殊S.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊S, "")
                    Case 19 : RadioButton特殊T.Enabled = False : ToolTip1.SetToolTip(RadioButton特殊T, "")
                End Select
            End If
        Next

    End Sub


End Class
