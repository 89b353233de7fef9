' Copies the settings from the form's overview panels into the shared fields that the drawing and
' calculation code read, then rebuilds the editing UI around them. It first normalises a few text
' boxes and stops early if the grid size is zero. Otherwise it reads project text, seismic, wind,
' height, wall-material and floor-multiplier values, some from text boxes and some from W-prefixed
' working fields. It then walks CadData to recompute wall multipliers for records whose column 0
' is 41, and to re-link records whose column 0 is 13 to the special floor table. Finally it
' restores the last tool selections (or defaults on the first call, tracked by SaisyoChk), enables
' menus and toolbar buttons, and redraws through GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 概要設定１()
        Dim I As Integer
        ' Set to 1 when at least one floor record loses its special floor multiplier link, so the
        ' warning is shown once after the loop instead of once per record.
        Dim ZZCHK As Integer

        ZZCHK = 0

        ' From here on, a statement that raises a runtime error is skipped and execution continues
        ' with the next one. For example, if List風圧 has no selection, the ToString call fails and
        ' HuatuRyoku keeps its previous value.
        On Error Resume Next

        ' Val returns 0 for blank or non-numeric text, so an empty box is treated as below 1 and
        ' also becomes "1.00". Both boxes therefore hold at least 1.00 when JisinBairituHyoji
        ' runs.
        If Val(Text地震地域係数.Text) < 1.0# Then
            Text地震地域係数.Text = "1.00"
        End If
        If Val(Textばらつき.Text) < 1.0# Then
            Textばらつき.Text = "1.00"
        End If
        Call JisinBairituHyoji()

        ' A zero or blank grid restores the box from the current GRID and leaves the method before
        ' anything else is copied, so GaiyoSetteiCHK and all other shared values stay as they
        ' were.
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Text単位グリッド.Text = GRID
            Exit Sub
        End If

        ' Truncates, not rounds, to one decimal: 910.57 gives Fix(9105.7) = 9105, then 9105 / 10 =
        ' 910.5.
        GRID = Fix(Val(Text単位グリッド.Text) * 10.0#) / 10
        GaiyoSetteiCHK = False

        ' Komoku slots 0 to 11 hold the project text fields in a fixed order. Slot 0 also feeds
        ' the window title below when FormNameChk is False.
        Komoku(0) = Text工事名称.Text
        Komoku(1) = Text設計郵便.Text
        Komoku(2) = Text設計住所１.Text
        Komoku(3) = Text設計事名１.Text
        Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話.Text
        Komoku(6) = Text設計事登録.Text
        Komoku(7) = Text設計資格.Text
        Komoku(8) = Text工事場所.Text
        Komoku(9) = Text提出年月日.Text
        Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事名２.Text

        If FormNameChk = False Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If

        JisinRyoku(1) = Val(Label地震１階.Text)
        JisinRyoku(2) = Val(Label地震２階.Text)
        JisinRyoku(3) = Val(Label地震３階.Text)

        ' Only the leading number of the selected list text is kept, because Val stops reading at
        ' the first non-numeric character.
        HuatuRyoku = Val(List風圧.SelectedItem.ToString())

        ' These values come from the W-prefixed working fields, not from the text boxes. The two
        ' coefficient boxes are rewritten from them further down, so any value typed into those
        ' boxes is replaced.
        YaneSyurui = WYaneSyurui
        Kaidate = WKaidate
        JibanSyurui = WJibanSyurui
        JibanBairitu = WJibanBairitu
        JisinTiikiKeisu = WJisinTiikiKeisu
        TaisinSeinoBaratuki = WTaisinSeinoBaratuki

        ' A coefficient of exactly 1 clears JisinTiikiChk and lets DefJisinTiikiChk decide whether
        ' the box stays editable. Any other value sets the flag and always enables the box with
        ' black group text.
        If JisinTiikiKeisu = 1 Then
            JisinTiikiChk = 0
            If DefJisinTiikiChk = 1 Then
                Text地震地域係数.Enabled = True
                GroupBox9.ForeColor = Color.Black
            Else
                Text地震地域係数.Enabled = False
                GroupBox9.ForeColor = Color.Gray
            End If
        Else
            JisinTiikiChk = 1
            Text地震地域係数.Enabled = True
            GroupBox9.ForeColor = Color.Black
        End If

        ' Same rule as the coefficient above, applied to TaisinSeinoBaratuki, TaisinBaratukiChk,
        ' DefTaisinBaratukiChk and GroupBox10.
        If TaisinSeinoBaratuki = 1 Then
            TaisinBaratukiChk = 0
            If DefTaisinBaratukiChk = 1 Then
                Textばらつき.Enabled = True
                GroupBox10.ForeColor = Color.Black
            Else
                Textばらつき.Enabled = False
                GroupBox10.ForeColor = Color.Gray
            End If
        Else
            TaisinBaratukiChk = 1
            Textばらつき.Enabled = True
            GroupBox10.ForeColor = Color.Black
        End If

        ' Shows both values with two decimals, e.g. 0.9 becomes "0.90" and 1 becomes "1.00".
        Text地震地域係数.Text = Format(JisinTiikiKeisu, "0.00")
        Textばらつき.Text = Format(TaisinSeinoBaratuki, "0.00")

        Koya3kaiChk = Check小屋裏利用.Checked

        '各階の、壁量係数入力

        KakuSunpo(0, 0) = Val(Text100.Text)
        ' KakuSunpo rows 0 to 2 take the four values typed for each of the three floor groups
        ' (Text100 to Text303). Blank boxes store 0.
        KakuSunpo(0, 1) = Val(Text101.Text)
        KakuSunpo(0, 2) = Val(Text102.Text)
        KakuSunpo(0, 3) = Val(Text103.Text)

        KakuSunpo(1, 0) = Val(Text200.Text)
        KakuSunpo(1, 1) = Val(Text201.Text)
        KakuSunpo(1, 2) = Val(Text202.Text)
        KakuSunpo(1, 3) = Val(Text203.Text)

        KakuSunpo(2, 0) = Val(Text300.Text)
        KakuSunpo(2, 1) = Val(Text301.Text)
        KakuSunpo(2, 2) = Val(Text302.Text)
        KakuSunpo(2, 3) = Val(Text303.Text)

        ' Index 0 of MitukeMensekiX and MitukeMensekiY is not written here; floors use indexes 1
        ' to 3.
        MitukeMensekiX(1) = Val(Text筋かい面Ｘ１.Text)
        MitukeMensekiX(2) = Val(Text筋かい面Ｘ２.Text)
        MitukeMensekiX(3) = Val(Text筋かい面Ｘ３.Text)

        MitukeMensekiY(1) = Val(Text筋かい面Ｙ１.Text)
        MitukeMensekiY(2) = Val(Text筋かい面Ｙ２.Text)
        MitukeMensekiY(3) = Val(Text筋かい面Ｙ３.Text)

        ' If neither radio button is checked, MensekiCHK keeps its previous value. The same
        ' applies to KyoyoHensinRitu below.
        If Radio簡易計算.Checked = True Then
            MensekiCHK = 0
        ElseIf Radio精算面積.Checked = True Then
            MensekiCHK = 1
        End If

        If Radio偏心３０.Checked = True Then
            KyoyoHensinRitu = 0.3
        ElseIf Radio偏心１５.Checked = True Then
            KyoyoHensinRitu = 0.15
        End If


        If Check９００未満算定.Checked = True Then
            Miman900Chk = True
        Else
            Miman900Chk = False
        End If

        If Check制震使用.Checked = True Then
            DanperUMUchk = True
            DanperName = Text制震金具名.Text

            ' A zero first value turns the damper off even when its checkbox is ticked, and zeroes
            ' both multipliers. When the checkbox is clear, DanperName and both multipliers are
            ' left untouched.
            If Val(Text制震壁量１.Text) = 0 Then
                DanperUMUchk = False
                DanperBairitu = 0
                DanperBairitu1 = 0
            Else
                DanperUMUchk = True
                DanperBairitu = Val(Text制震壁量１.Text)
                DanperBairitu1 = Val(Text制震壁量２.Text)
            End If
        Else
            DanperUMUchk = False

        End If

        ' Blank boxes give 0 for these two ratios.
        TaiyoPanelRitu1 = Val(Text面積採用軽.Text)
        TaiyoPanelRitu2 = Val(Text面積採用重.Text)

        Call TokusyuKabeSeiri()

        ' 構造設定
        TaiSinTokyu = WTaiSinTokyu
        ' Like the seismic values above, these structural settings are taken from the W-prefixed
        ' working copies.
        TiikiKeisu = WTiikiKeisu
        TasetuTiku = WTasetuTiku
        SekisetuHukasa = WSekisetuHukasa

        '必須壁量設定

        If TaiSinTokyu = 1 Then
            ' With grade 1, slot 0 takes the first-floor seismic quantity, and slot 2 takes 0 for
            ' a single storey or the second-floor quantity for two storeys. Slots 1 and 3 are not
            ' touched, and a Kaidate of 2 leaves all slots unchanged. The loop counter is not used
            ' inside the body.
            For I = 0 To 3
                If Kaidate = 0 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1)
                    TaiSinKabeRyo(2) = 0
                ElseIf Kaidate = 1 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1)
                    TaiSinKabeRyo(2) = JisinRyoku(2)
                End If
            Next
        Else
            ' Any other grade reads all four slots from the performance labels: 0 and 2 are the
            ' roof-based values, 1 and 3 the snow-based values for floors 1 and 2.
            TaiSinKabeRyo(0) = Val(Label性能屋根壁量１階.Text)
            TaiSinKabeRyo(1) = Val(Label性能積雪壁量１階.Text)
            TaiSinKabeRyo(2) = Val(Label性能屋根壁量２階.Text)
            TaiSinKabeRyo(3) = Val(Label性能積雪壁量２階.Text)
        End If

        Seino_YaneSyurui = Seino_WYaneSyurui
        TaiHuTokyu = WTaiHuTokyu
        KijunHusoku = WKijunHusoku

        '風圧床剛性等再計算

        If Label耐風壁量係数.Text = "" Then
            ' A blank wind label makes the wind wall quantity fall back to the value picked from
            ' List風圧 and zeroes both per-floor coefficients. Otherwise all three come from the
            ' labels.
            TaiHuKabeRyo = HuatuRyoku
            TaiHuatuKeisu1 = 0
            TaiHuatuKeisu2 = 0
        Else
            TaiHuKabeRyo = Val(Label耐風壁量係数.Text)
            TaiHuatuKeisu1 = Val(Label風圧力係数１階.Text)
            TaiHuatuKeisu2 = Val(Label風圧力係数２階.Text)
        End If

        YaneKobai = Val(Text耐風屋根勾配.Text)

        If Check性能耐震地盤種別.Checked = True Then
            JibanSyubetuKeisuChk = 1
        Else
            JibanSyubetuKeisuChk = 0
        End If
        ' Kept in the W-prefixed working copy as well, so both fields agree after this call.
        WJibanSyubetuKeisuChk = JibanSyubetuKeisuChk

        '　高さの設定
        If Val(Text階高平家.Text) > 100.0# Then
            ' A height is accepted only above 100. Blank, zero or small entries keep the
            ' previously stored value. Index 0 is the single-storey case, 1 and 2 are the first
            ' and second floors.
            KaiTakasa(0) = Val(Text階高平家.Text)
        End If
        If Val(Text階高１階.Text) > 100.0# Then
            KaiTakasa(1) = Val(Text階高１階.Text)
        End If
        If Val(Text階高２階.Text) > 100.0# Then
            KaiTakasa(2) = Val(Text階高２階.Text)
        End If

        If Val(Text横架平家.Text) > 100.0# Then
            UtinoriTakasa(0) = Val(Text横架平家.Text)
        End If
        If Val(Text横架１階.Text) > 100.0# Then
            UtinoriTakasa(1) = Val(Text横架１階.Text)
        End If
        If Val(Text横架２階.Text) > 100.0# Then
            UtinoriTakasa(2) = Val(Text横架２階.Text)
        End If

        If Val(Text天井平家.Text) > 100.0# Then
            JUNTAITakasa(0) = Val(Text天井平家.Text)
        End If
        If Val(Text天井１階.Text) > 100.0# Then
            JUNTAITakasa(1) = Val(Text天井１階.Text)
        End If
        If Val(Text天井２階.Text) > 100.0# Then
            JUNTAITakasa(2) = Val(Text天井２階.Text)
        End If

        ' JUNTAITakasa slots 3 to 6 hold the four opening heights from Text掃出高, Text腰窓大, Text腰窓中
        ' and Text小窓高, with the same above-100 rule.
        If Val(Text掃出高.Text) > 100.0# Then
            JUNTAITakasa(3) = Val(Text掃出高.Text)
        End If
        If Val(Text腰窓大.Text) > 100.0# Then
            JUNTAITakasa(4) = Val(Text腰窓大.Text)
        End If
        If Val(Text腰窓中.Text) > 100.0# Then
            JUNTAITakasa(5) = Val(Text腰窓中.Text)
        End If
        If Val(Text小窓高.Text) > 100.0# Then
            JUNTAITakasa(6) = Val(Text小窓高.Text)
        End If

        ' MenZaiSeino rows 0 to 4 pair a material name in column 0 with a multiplier in column 1.
        ' Row 1 takes its name from a label rather than an editable box.
        MenZaiSeino(0, 0) = Text準１材質.Text
        MenZaiSeino(0, 1) = Val(Text準１倍率.Text)

        MenZaiSeino(1, 0) = Label準２材質.Text
        MenZaiSeino(1, 1) = Val(Text準２倍率.Text)

        MenZaiSeino(2, 0) = Text準３材質.Text
        MenZaiSeino(2, 1) = Val(Text準３倍率.Text)

        MenZaiSeino(3, 0) = Text準４材質.Text
        MenZaiSeino(3, 1) = Val(Text準４倍率.Text)

        MenZaiSeino(4, 0) = Text準５材質.Text
        MenZaiSeino(4, 1) = Val(Text準５倍率.Text)

        'タイプ設定
        If Radio準６１.Checked = True Then

            ' Row 5 combines one row from the first group with one from the second. The code is
            ' the tens digit of the first choice plus the units digit of the second, and the
            ' multiplier is the sum of the two rows. For example, Radio準６２ with Radio準６４ gives
            ' code 24 and row 1 plus row 3, such as 1.0 + 0.5 = 1.5. If no button in a group is
            ' checked, row 5 keeps its old values.
            If Radio準６３.Checked = True Then

                MenZaiSeino(5, 0) = 13
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(2, 1))

            ElseIf Radio準６４.Checked = True Then

                MenZaiSeino(5, 0) = 14
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(3, 1))

            ElseIf Radio準６５.Checked = True Then

                MenZaiSeino(5, 0) = 15
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(4, 1))
            End If

        ElseIf Radio準６２.Checked = True Then

            If Radio準６３.Checked = True Then

                MenZaiSeino(5, 0) = 23
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(2, 1))

            ElseIf Radio準６４.Checked = True Then

                MenZaiSeino(5, 0) = 24
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(3, 1))

            ElseIf Radio準６５.Checked = True Then

                MenZaiSeino(5, 0) = 25
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(4, 1))

            End If

        End If

        ' The first pass only checks whether any record has column 0 equal to 41. If none does,
        ' the jump to JuBBpass skips the recompute entirely.
        If LineCount <> 0 Then
            For I = 0 To LineCount
                If CadData(I, 0) = 41 Then
                    GoTo JuSeino
                End If
            Next
            GoTo JuBBpass
JuSeino:
            ' For each record with column 0 equal to 41, columns 9, 10 and 8 are handed to
            ' JUNKabeBairituKeisan2 through the shared fields Kaiko, MenZai and MMM. The
            ' KabeBairitu it leaves behind is stored back into column 5, so these records follow
            ' the row 0 to 5 multipliers set just above.
            For I = 0 To LineCount
                If CadData(I, 0) = 41 Then
                    Kaiko = CadData(I, 9)
                    MenZai = CadData(I, 10)
                    MMM = CadData(I, 8)
                    Call JUNKabeBairituKeisan2()
                    CadData(I, 5) = KabeBairitu
                End If
            Next
        End If

JuBBpass:

        JUNKabeSetteiCHK = False

        ' Column 0 of TokuYukaSiyo rows 0 to 4 holds the special floor names; column 1 gets the
        ' matching multipliers next.
        TokuYukaSiyo(0, 0) = Text床倍率仕様1.Text : TokuYukaSiyo(1, 0) = Text床倍率仕様2.Text : TokuYukaSiyo(2, 0) = Text床倍率仕様3.Text : TokuYukaSiyo(3, 0) = Text床倍率仕様4.Text : TokuYukaSiyo(4, 0) = Text床倍率仕様5.Text

        If Val(Text床倍率1.Text) > 0 Then
            ' Truncates to two decimals after adding 0.01 so binary error does not drop a digit.
            ' For example, 0.29 * 100 may be 28.999…, plus 0.01 gives 29.009…, and Fix gives 29,
            ' so 0.29 is kept. 1.257 gives 125.71 and Fix gives 1.25. Zero, negative or blank
            ' input stores 0.
            TokuYukaSiyo(0, 1) = Fix(Val(Text床倍率1.Text) * 100.0# + 0.01) / 100.0#
        Else
            TokuYukaSiyo(0, 1) = 0
        End If
        If Val(Text床倍率2.Text) > 0 Then
            TokuYukaSiyo(1, 1) = Fix(Val(Text床倍率2.Text) * 100.0# + 0.01) / 100.0#
        Else
            TokuYukaSiyo(1, 1) = 0
        End If
        If Val(Text床倍率3.Text) > 0 Then
            TokuYukaSiyo(2, 1) = Fix(Val(Text床倍率3.Text) * 100.0# + 0.01) / 100.0#
        Else
            TokuYukaSiyo(2, 1) = 0
        End If
        If Val(Text床倍率4.Text) > 0 Then
            TokuYukaSiyo(3, 1) = Fix(Val(Text床倍率4.Text) * 100.0# + 0.01) / 100.0#
        Else
            TokuYukaSiyo(3, 1) = 0
        End If
        If Val(Text床倍率5.Text) > 0 Then
            TokuYukaSiyo(4, 1) = Fix(Val(Text床倍率5.Text) * 100.0# + 0.01) / 100.0#
        Else
            TokuYukaSiyo(4, 1) = 0
        End If

        ' Writes the stored value back to the box: two decimals when positive, or an empty box
        ' when it is 0.
        If Val(TokuYukaSiyo(0, 1)) > 0 Then
            Text床倍率1.Text = Format(Val(TokuYukaSiyo(0, 1)), "0.00")
        Else
            Text床倍率1.Text = ""
        End If
        If Val(TokuYukaSiyo(1, 1)) > 0 Then
            Text床倍率2.Text = Format(Val(TokuYukaSiyo(1, 1)), "0.00")
        Else
            Text床倍率2.Text = ""
        End If
        If Val(TokuYukaSiyo(2, 1)) > 0 Then
            Text床倍率3.Text = Format(Val(TokuYukaSiyo(2, 1)), "0.00")
        Else
            Text床倍率3.Text = ""
        End If
        If Val(TokuYukaSiyo(3, 1)) > 0 Then
            Text床倍率4.Text = Format(Val(TokuYukaSiyo(3, 1)), "0.00")
        Else
            Text床倍率4.Text = ""
        End If
        If Val(TokuYukaSiyo(4, 1)) > 0 Then
            Text床倍率5.Text = Format(Val(TokuYukaSiyo(4, 1)), "0.00")
        Else
            Text床倍率5.Text = ""
        End If

        ZZCHK = 0


        ' Records with column 0 equal to 13 and column 10 at 22 or above refer to special floor
        ' rows by column 10 minus 22. For example, 24 selects row 2.
        For I = 1 To LineCount
            If CadData(I, 0) = 13 And Val(CadData(I, 10)) - 1.0# >= 21.0# Then

                ' If the referenced row has no name or a zero multiplier, the record is reset to
                ' column 6 = 0 and column 10 = 21, and the warning flag is set. Otherwise column 6
                ' takes that row's current multiplier.
                If TokuYukaSiyo(Val(CadData(I, 10)) - 22.0#, 0) = "" Or Val(TokuYukaSiyo(Val(CadData(I, 10)) - 22.0#, 1)) = 0 Then

                    CadData(I, 6) = 0
                    CadData(I, 10) = 21
                    ZZCHK = 1

                Else

                    CadData(I, 6) = TokuYukaSiyo(Val(CadData(I, 10)) - 22.0#, 1)

                End If

            End If
        Next

        ' Shown at most once, however many records were reset.
        If ZZCHK = 1 Then
            MessageBox.Show("入力されている床剛性の、特殊床倍率が、" & vbCr & "削除されましたので、剛性番号が付いて" & vbCr & "いない領域が、発生しました。" & vbCr & vbCr & "属性編集が、必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        '階設定


        Select Case WKaidate

            Case 0 '平屋建て

                RadioButtonバルコニー.Enabled = True
                RadioButton準耐力壁.Enabled = True
                RadioButton床剛性.Enabled = True
                RadioButton耐力壁線.Enabled = True

            Case 1 '２階建て

                RadioButtonバルコニー.Enabled = True
                RadioButton準耐力壁.Enabled = True
                RadioButton床剛性.Enabled = True
                RadioButton耐力壁線.Enabled = True

            Case 2 '３階建て

                RadioButtonバルコニー.Enabled = False
                RadioButton準耐力壁.Enabled = False
                RadioButton床剛性.Enabled = False
                RadioButton耐力壁線.Enabled = False

        End Select


        FocusCHK = False

        ' The four buttons are disabled only when both the seismic and the wind grade equal 1.
        ' Every other combination enables them.
        If (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            RadioButtonバルコニー.Enabled = False
            RadioButton準耐力壁.Enabled = False
            RadioButton床剛性.Enabled = False
            RadioButton耐力壁線.Enabled = False
        Else
            RadioButtonバルコニー.Enabled = True
            RadioButton準耐力壁.Enabled = True
            RadioButton床剛性.Enabled = True
            RadioButton耐力壁線.Enabled = True
        End If

        ' The first call selects the grid, floor and rectangle tools and then sets SaisyoChk.
        ' Later calls restore the previous choices from PointStyle, WorkSentakuSyile and
        ' WorkStyle.
        If SaisyoChk = False Then
            RadioButtonグリッド.Checked = True
            RadioButton床入力.Checked = True
            RadioButton四角床.Checked = True
            SaisyoChk = True
        Else
            ' Pending window messages are processed before each group of radio buttons is set. A
            ' value that matches no branch, such as WorkStyle 37, leaves that group's current
            ' selection unchanged.
            Application.DoEvents()

            If PointStyle = 0 Then
                RadioButtonフリー.Checked = True
            End If
            If PointStyle = 1 Then
                RadioButton端点.Checked = True
            End If
            If PointStyle = 2 Then
                RadioButton交点.Checked = True
            End If
            If PointStyle = 3 Then
                RadioButtonグリッド.Checked = True
            End If
            If PointStyle = 4 Then
                RadioButton中点.Checked = True
            End If
            If PointStyle = 5 Then
                RadioButton線上点.Checked = True
            End If
            If PointStyle = 6 Then
                RadioButton直角点.Checked = True
            End If

            Application.DoEvents()

            If WorkSentakuSyile = 0 Then
                RadioButton床入力.Checked = True
            End If
            If WorkSentakuSyile = 1 Then
                RadioButton壁入力.Checked = True
            End If
            If WorkSentakuSyile = 2 Then
                RadioButton通り芯入力.Checked = True
            End If
            If WorkSentakuSyile = 3 Then
                RadioButton柱入力.Checked = True
            End If
            If WorkSentakuSyile = 4 Then
                RadioButton梁入力.Checked = True
            End If
            If WorkSentakuSyile = 5 Then
                RadioButton床面積入力.Checked = True
            End If
            If WorkSentakuSyile = 6 Then
                RadioButton小屋裏物置.Checked = True
            End If
            If WorkSentakuSyile = 7 Then
                RadioButton部屋線消去.Checked = True
            End If

            If WorkSentakuSyile = 8 Then
                RadioButton耐力壁線.Checked = True
            End If
            If WorkSentakuSyile = 9 Then
                RadioButton準耐力壁.Checked = True
            End If
            If WorkSentakuSyile = 10 Then
                RadioButtonバルコニー.Checked = True
            End If
            If WorkSentakuSyile = 11 Then
                RadioButton床剛性.Checked = True
            End If


            Application.DoEvents()

            If WorkStyle = 0 Then
                RadioButton補助線.Checked = True
            End If

            If WorkStyle = 1 Then
                RadioButton単線削除.Checked = True
            End If

            If WorkStyle = 2 Then
                RadioButtonエリア削除.Checked = True
            End If

            If WorkStyle = 3 Then
                RadioButton四角床.Checked = True
            End If
            If WorkStyle = 4 Then
                RadioButton移動.Checked = True
            End If
            If WorkStyle = 5 Then
                RadioButton複写.Checked = True
            End If
            If WorkStyle = 6 Then
                RadioButton選択.Checked = True
            End If
            If WorkStyle = 7 Then
                RadioButton三角床.Checked = True
            End If
            If WorkStyle = 8 Then
                RadioButton壁05.Checked = True
            End If
            If WorkStyle = 9 Then
                RadioButton壁10.Checked = True
            End If
            If WorkStyle = 10 Then
                RadioButton壁15.Checked = True
            End If
            If WorkStyle = 11 Then
                RadioButton壁20.Checked = True
            End If
            If WorkStyle = 12 Then
                RadioButton壁25.Checked = True
            End If
            If WorkStyle = 13 Then
                RadioButton壁30.Checked = True
            End If
            If WorkStyle = 14 Then
                RadioButton壁35.Checked = True
            End If
            If WorkStyle = 15 Then
                RadioButton壁40.Checked = True
            End If
            If WorkStyle = 16 Then
                RadioButton壁45.Checked = True
            End If
            If WorkStyle = 17 Then
                RadioButton壁50.Checked = True
            End If

            If WorkStyle = 18 Then
                RadioButton平行複写.Checked = True
            End If

            If WorkStyle = 19 Then
                RadioButton単柱.Checked = True
            End If

            If WorkStyle = 20 Then
                RadioButton梁配置.Checked = True
            End If
            If WorkStyle = 21 Then
                RadioButtonＸ方向.Checked = True
            End If
            If WorkStyle = 22 Then
                RadioButtonＹ方向.Checked = True
            End If
            If WorkStyle = 23 Then
                RadioButton通し柱.Checked = True
            End If
            If WorkStyle = 24 Then
                RadioButton出隅柱.Checked = True
            End If
            If WorkStyle = 25 Then
                RadioButton準壁1.Checked = True
            End If
            If WorkStyle = 26 Then
                RadioButton準壁2.Checked = True
            End If
            If WorkStyle = 27 Then
                RadioButton準壁3.Checked = True
            End If
            If WorkStyle = 28 Then
                RadioButton準壁4.Checked = True
            End If
            If WorkStyle = 29 Then
                RadioButton準壁5.Checked = True
            End If
            If WorkStyle = 30 Then
                RadioButton準壁6.Checked = True
            End If

            If WorkStyle = 31 Then
                RadioButton多角入力.Checked = True
            End If
            If WorkStyle = 32 Then
                RadioButton火打.Checked = True
            End If

            If WorkStyle = 33 Then
                RadioButton耐壁線.Checked = True
            End If

            If WorkStyle = 34 Then
                RadioButton特殊壁.Checked = True
            End If

            If WorkStyle = 35 Then
                RadioButton数値入力.Checked = True
            End If

            If WorkStyle = 36 Then
                RadioButton制震金具.Checked = True
            End If

            If WorkStyle = 40 Then
                RadioButton特殊A.Checked = True
            End If

            If WorkStyle = 41 Then
                RadioButton特殊B.Checked = True
            End If

            If WorkStyle = 42 Then
                RadioButton特殊C.Checked = True
            End If

            If WorkStyle = 43 Then
                RadioButton特殊D.Checked = True
            End If

            If WorkStyle = 44 Then
                RadioButton特殊E.Checked = True
            End If

            If WorkStyle = 45 Then
                RadioButton特殊F.Checked = True
            End If

            If WorkStyle = 46 Then
                RadioButton特殊G.Checked = True
            End If

            If WorkStyle = 47 Then
                RadioButton特殊H.Checked = True
            End If

            If WorkStyle = 48 Then
                RadioButton特殊I.Checked = True
            End If

            If WorkStyle = 49 Then
                RadioButton特殊J.Checked = True
            End If

            If WorkStyle = 50 Then
                RadioButton特殊K.Checked = True
            End If

            If WorkStyle = 51 Then
                RadioButton特殊L.Checked = True
            End If

            If WorkStyle = 52 Then
                RadioButton特殊M.Checked = True
            End If

            If WorkStyle = 53 Then
                RadioButton特殊N.Checked = True
            End If

            If WorkStyle = 54 Then
                RadioButton特殊O.Checked = True
            End If

            If WorkStyle = 55 Then
                RadioButton特殊P.Checked = True
            End If

            If WorkStyle = 56 Then
                RadioButton特殊Q.Checked = True
            End If

            If WorkStyle = 57 Then
                RadioButton特殊R.Checked = True
            End If

            If WorkStyle = 58 Then
                RadioButton特殊S.Checked = True
            End If

            If WorkStyle = 59 Then
                RadioButton特殊T.Checked = True
            End If

            If WorkStyle = 200 Then
                RadioButton入接金物.Checked = True
            End If

        End If

        ' For two or more storeys, the floor selector switches to the current floor and the
        ' lower-floor option is disabled. A single storey leaves these buttons as they are.
        If Kaidate = 0 Then
        Else
            RadioButton下階.Enabled = False
            RadioButton当階.Enabled = True
            RadioButton上階.Enabled = True
            RadioButton当階.Checked = True
        End If


        GroupBox1.Visible = True
        GroupBox2.Visible = True

        Application.DoEvents()

        Panel入力状態.Enabled = True

        Application.DoEvents()

        ' With fewer than three storeys and at least one record in SinData, the connector list
        ' button is hidden unless some record has column 7 equal to 2. In that case it is shown
        ' only when Check枠組壁工法 is clear. Otherwise its visibility is left unchanged.
        If Kaidate < 2 And SinCount > 0 Then
            For I = 1 To SinCount
                If SinData(I, 7) = 2 Then
                    GoTo SinaOk
                End If
            Next
            Button接合金物一覧.Visible = False
            GoTo GaisouOk
SinaOk:

            If Check枠組壁工法.Checked = False Then
                Button接合金物一覧.Visible = True
            End If

        End If

GaisouOk:

        Panel座標面積.Visible = True
        Application.DoEvents()


        ' These two panels are only ever enabled here, never disabled.
        If RadioButtonグリッド.Checked = True Then Panelグリッド分割.Enabled = True

        If RadioButton壁入力.Checked = True Then Panel上下階枠.Enabled = True

        StatusStrip1.Visible = True


        ' With a floor-drawing tool active, the room list shows only in work selection 0. Situmei1
        ' takes the selected room name, or an empty string when nothing is selected.
        If RadioButton三角床.Checked = True Or RadioButton四角床.Checked = True Then

            If WorkSentakuSyile = 0 Then
                List室名一覧.Visible = True
            Else
                List室名一覧.Visible = False
            End If

            If List室名一覧.SelectedItems.Count > 0 Then
                Situmei1 = List室名一覧.SelectedItem.ToString
            Else
                Situmei1 = ""
            End If

        End If


        ' Undo starts disabled after the settings are applied.
        ToolStrip戻る.Enabled = False
        戻るToolStripMenuItem.Enabled = False

        ToolStrip再表示.Enabled = True
        ToolStrip標準.Enabled = True
        ToolStrip拡大１.Enabled = True
        ToolStrip縮小.Enabled = True
        ToolStrip拡大２.Enabled = True
        ToolStrip上移動.Enabled = True
        ToolStrip下移動.Enabled = True
        ToolStrip左移動.Enabled = True
        ToolStrip右移動.Enabled = True
        ToolStrip印刷.Enabled = True

        ' Nothing changes in the two line modes. Otherwise the results button is enabled, and the
        ' three frame buttons are disabled for work selection 8 or three storeys. In the remaining
        ' cases they are enabled unless Check枠組壁工法 is ticked, which leaves them as they were.
        If RadioButton面積ライン.Checked = True Or RadioButton壁長ライン.Checked = True Then

        Else

            ToolStrip計算結果.Enabled = True

            If WorkSentakuSyile = 8 Or Kaidate = 2 Then
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
            Else
                If Check枠組壁工法.Checked = False Then
                    ToolStripＸ方向軸組.Enabled = True
                    ToolStripＹ方向軸組.Enabled = True
                    ToolStrip斜め軸組.Enabled = True
                End If
            End If

        End If

        編集ToolStripMenuItem.Enabled = True
        通り芯編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True

        バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
        接合金物再計算ToolStripMenuItem.Enabled = True
        壁重複整理ToolStripMenuItem.Enabled = True
        部屋整理ToolStripMenuItem.Enabled = True

        ' Saving and export become available once the settings have been copied.
        ToolStrip保存.Enabled = True

        上書き保存ToolStripMenuItem.Enabled = True
        名前を付けて保存ToolStripMenuItem.Enabled = True

        ＤＸＦ出力ToolStripMenuItem.Enabled = True
        倒壊解析用ToolStripMenuItem.Enabled = True

        読込バックデータ保存ToolStripMenuItem.Enabled = True
        読込バックデータ破棄ToolStripMenuItem.Enabled = True

        TabControl1.Visible = False

        ' FocusCHK stays False from the radio-button restore onward and becomes True only after
        ' all selections and enables are in place.
        FocusCHK = True
        DXF_HyojiChk = False

        ' The room list is sized to stop 2 pixels above the connector button, or to reach the
        ' bottom of main_bord when the button is hidden. For example, a button top of 600 and a
        ' list top of 100 give a height of 498.
        If List室名一覧.Visible = True Then
            If Button接合金物一覧.Visible = True Then
                List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 2
            Else
                List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
            End If

        End If
        main_bord.Visible = True
        ' Redraws with the new settings, then gives main_bord the keyboard focus.
        Call GamenSaihyoji()
        PrintSentakuChk = False
        main_bord.Focus()

    End Sub

End Class
