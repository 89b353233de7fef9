' When the form closes, the main window's menus, tool strip and panels are re-enabled, and the
' printer and print options are copied into KankyoSettei slots 60 and 400 to 414. The auto-save
' timer is then set from JidoHozonChk. PasswordCHK24 checks PASSWORD1 against the Time_PASSWORD1
' entries and writes its verdict to PTypeChk; some early exits leave PTypeChk unchanged rather
' than setting it. Both methods work only through shared module-level state, with no parameters or
' return values.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub insatu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Sira As String = ""

        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The read-history menu is re-enabled only when KOJIFOLDACount is above zero, so an empty
        ' history keeps it disabled.
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If

        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.通り芯編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.印刷ToolStripMenuItem.Enabled = True

        maincad.ツールToolStripMenuItem.Enabled = True

        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True
        ' JikuHyoji is restored from the value kept in JikuHyojiP, and InsatuFormChk is cleared.
        JikuHyoji = JikuHyojiP
        InsatuFormChk = False

        ' The trimmed printer name is stored in both KankyoSettei(60) and Pinsatu, so the two
        ' always match after closing.
        KankyoSettei(60) = Trim(Comboプリンター.Text)
        Pinsatu = KankyoSettei(60)

        ' Checkbox states are stored as 1 or 0, while slots 402 to 408 take the module flags as
        ' they stand.
        If Check給紙方法.Checked = False Then
            KankyoSettei(400) = 0
        Else
            KankyoSettei(400) = 1
        End If
        KankyoSettei(401) = Combo給紙.Text
        KankyoSettei(402) = SmollPrint
        KankyoSettei(403) = SmollPrint1
        KankyoSettei(404) = Sujikai3kaku
        KankyoSettei(405) = SumikadoChk
        KankyoSettei(406) = TyokkaChk
        KankyoSettei(407) = KitenHyoji
        KankyoSettei(408) = SikakuNamePrint

        If Check金物数量.Checked = True Then
            KankyoSettei(409) = 1
        Else
            KankyoSettei(409) = 0
        End If
        If Check壁倍率表示.Checked = True Then
            KankyoSettei(410) = 1
        Else
            KankyoSettei(410) = 0
        End If
        If CheckＮ値表示.Checked = True Then
            KankyoSettei(411) = 1
        Else
            KankyoSettei(411) = 0
        End If
        If Check室名表示.Checked = True Then
            KankyoSettei(412) = 1
        Else
            KankyoSettei(412) = 0
        End If
        If Check頁印刷中央下.Checked = True Then
            KankyoSettei(413) = 1
        Else
            KankyoSettei(413) = 0
        End If
        If Checkズレ修正.Checked = True Then
            KankyoSettei(414) = 1
        Else
            KankyoSettei(414) = 0
        End If
        ' Timer2 is turned on or off to follow JidoHozonChk.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

    End Sub

    Private Sub PasswordCHK24()
        Dim I As Integer
        Dim wStr As String = ""
        Dim str2 As String = ""
        Dim STR3 As String = ""

        ' A mismatch between entries 0 and 3 sets PTypeChk to 1 and stops.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        ' The first five characters must equal one of two prefixes; otherwise the sub exits with
        ' PTypeChk unchanged.
        If Microsoft.VisualBasic.Left(PASSWORD1, 5) <> abcKbPw And Microsoft.VisualBasic.Left(PASSWORD1, 5) <> RbcKbPw Then
            Exit Sub
        End If

        If Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> RbdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abeKbPw Then
            Exit Sub
        End If

        ' The abeKbPw suffix is accepted only if Time_PASSWORD1(2) also ends with abfKbPw.
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> RbdKbPw Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

            Else
                Exit Sub
            End If
        End If

        ' The body after the prefix is cut at the first occurrence of the suffix marker.
        str2 = Mid(PASSWORD1, 6)
        If Microsoft.VisualBasic.Right(str2, 3) = abdKbPw Then
            wStr = Microsoft.VisualBasic.Left(str2, InStr(str2, abdKbPw) - 1)
            str2 = wStr
            wStr = ""
        ElseIf Microsoft.VisualBasic.Right(str2, 3) = RbdKbPw Then
            wStr = Microsoft.VisualBasic.Left(str2, InStr(str2, RbdKbPw) - 1)
            str2 = wStr
            wStr = ""
        ElseIf Microsoft.VisualBasic.Right(str2, 3) = abeKbPw Then
            Dim STR1 As String
            Dim STR5 As String
            Dim STR4 As String
            wStr = Microsoft.VisualBasic.Left(str2, InStr(str2, abeKbPw) - 1)
            str2 = wStr
            wStr = ""
            ' From the ninth character of Time_PASSWORD1(2) up to abfKbPw, the two dash-separated
            ' parts are swapped, so "A-B" becomes "B-A", and the body must equal the result.
            STR1 = Mid(Time_PASSWORD1(2), 9)
            STR5 = Microsoft.VisualBasic.Left(STR1, InStr(STR1, abfKbPw) - 1)
            STR4 = Mid(STR5, InStr(STR5, "-") + 1)
            STR1 = STR4 & "-" & Microsoft.VisualBasic.Left(STR5, InStr(STR5, "-") - 1)
            STR5 = ""
            STR4 = ""
            If str2 <> STR1 Then
                PTypeChk = 1
                Exit Sub
            End If
        End If

        For I = 1 To Len(str2)
            W = Mid(str2, I, 1)
            If W <> "-" Then
                wStr = wStr & W
            End If
        Next
        str2 = ""
        STR3 = ""
        ' Each two-digit pair is read as a character code, so "5150" becomes "32".
        For I = 1 To Len(wStr) Step 2
            str2 = str2 & ChrW(Mid(wStr, I, 2))
        Next

        ' The value is halved and its digit pairs reordered as 1, 3, 4, 2, so "12345678" becomes
        ' "12567834".
        str2 = Trim(Str(Val(str2) / 2))
        STR3 = STR3 & Mid(str2, 1, 2)
        STR3 = STR3 & Mid(str2, 5, 2)
        STR3 = STR3 & Mid(str2, 7, 2)
        STR3 = STR3 & Mid(str2, 3, 2)

        ' An offset chosen by the suffix is subtracted, and the result is left-padded with zeros
        ' to eight digits.
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
            wStr = Trim(Str(Val(STR3) - SaTpmA))
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
            wStr = Trim(Str(Val(STR3) - RaTpmA))
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
            wStr = Trim(Str(Val(STR3) - GtcMeW))
        End If
        If Len(wStr) < 8 Then
            For I = 1 To (8 - Len(wStr))
                wStr = "0" & wStr
            Next
        End If

        ' The pairs are reordered as 1, 4, 3, 2, so "12345678" becomes "12785634". The value is
        ' then tripled and padded to eight digits.
        str2 = ""
        str2 = str2 & Mid(wStr, 1, 2)
        str2 = str2 & Mid(wStr, 7, 2)
        str2 = str2 & Mid(wStr, 5, 2)
        str2 = str2 & Mid(wStr, 3, 2)
        str2 = Trim(Str(Val(str2) * 3))
        If Len(str2) < 8 Then
            For I = 1 To (8 - Len(str2))
                str2 = "0" & str2
            Next
        End If

        ' The result must equal both entries 0 and 3. The suffix then picks the PTypeChk value,
        ' and abeKbPw also needs the first eight characters of Time_PASSWORD1(2) to equal abgKbPw.
        If str2 = Time_PASSWORD1(0) And str2 = Time_PASSWORD1(3) Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                PTypeChk = 1986350000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                PTypeChk = 1681963370
            Else
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
        End If

    End Sub

End Class
