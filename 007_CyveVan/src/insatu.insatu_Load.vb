' Prepares the print-settings form each time it opens, then works out the wall-quantity results
' that the printed sheets show. It places the form relative to maincad and restores option check
' boxes from KankyoSettei entries 400–414. It enables or disables options from the building data
' in Kaidate, CadData, SinData and the floor tables. It fills the TatemonoHanteiHouhou result
' slots, and the S_ ones for the performance figures, with "○"/"×" marks and minimum or maximum
' ratios per floor. It fills the printer combo box, runs the program-type checks that set
' PTypeChk, and warns when a direct-below ratio is under 0.5. Control moves through GoTo labels:
' P2 skips the ratio work, P5 runs before P4, and P3 and P9–P11 join later branches. Any runtime
' error goes to ErrExit, which chooses its message from ErrChk and closes the form.
Imports Microsoft.Win32  'レジストリー設定取得のため必要

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per form load, and it only reads and writes shared globals and controls. The flags
    ''' and result arrays it sets are left for the preview and print code to read after the form is
    ''' shown.
    ''' </summary>
    Private Sub insatu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim SelectPath As String = ""
        Dim InjiFile As Object
        Dim NENGAPPI As Date
        Dim PrinterName As String
        Dim PrnName As String
        Dim I As Integer
        ' ErrChk records how far the handler got, so ErrExit can pick its message. It is 0 until
        ' the printer list is read, 1 while printers are enumerated, and 2 from the direct-below
        ' check onward. Only 1 gives the printer-specific message.
        Dim ErrChk As Integer = 0
        ' Every later statement is covered by this handler, including the registry reads, the
        ' Base64 decode and the file reads. A failure in any of them ends at ErrExit, which closes
        ' the form, instead of leaving a half-filled form.
        On Error GoTo ErrExit

        ' The form is placed at a fixed offset from maincad's top-left corner and given a fixed
        ' size, so it always opens at the same spot over the main window whatever its last
        ' position was.
        Me.Left = maincad.Left + 110
        Me.Top = maincad.Top + 75
        Me.Width = 571
        Me.Height = 593

        ' maincad's Timer2 is switched off here, and nothing in this handler switches it back on.
        maincad.Timer2.Enabled = False

        Cursor.Current = Cursors.Arrow
        Me.PrintPreviewDialog1.Icon = Me.Icon
        InsatuFormChk = True

        Label7.Text = " A4 縦方向で印刷"

        ' These shared print flags and counters are reset on every load, so values left over from
        ' an earlier opening of this form do not carry into the new session.
        PrinterErrChk = False
        PrinterAllChk = True

        PrintChk = False

        KoyauraChk = False
        TaiyoPChk = False
        GridBairituChk = False
        HoldDownChk = False

        PrintMaisu = 1
        KaidakaChk = False
        TyokuPrnSettei = False
        TyokuPrnSetteiKakuninChk = False '手動のページ選択をすると、True
        CH8Clik = False '初期繰り返し読込が終わると、True
        JikuHyojiP = JikuHyoji

        ' Kaidate is used below as the top floor index: loops run I = 0 To Kaidate and label I =
        ' 0, 1 and 2 as the first, second and third floor. So 0 means one storey and 2 means
        ' three. This option is turned off for one or three storeys, or when TaiSinTokyu is 1.
        If TaiSinTokyu = 1 Or Kaidate = 0 Or Kaidate = 2 Then
            Check性能胴差通し柱.Enabled = False
        End If

        ' A one-storey building has no floor above another, so the direct-below option is turned
        ' off.
        If Kaidate = 0 Then
            Check直下率.Enabled = False
        End If

        ''縮小印刷
        SmollPrint = Val(KankyoSettei(402))
        If SmollPrint = 1 Then
            Check縮小印刷.Checked = True
        Else
            Check縮小印刷.Checked = False
        End If

        SmollPrint1 = Val(KankyoSettei(403))
        If SmollPrint1 = 1 Then
            Check床倍率印刷.Checked = True
        Else
            Check床倍率印刷.Checked = False
        End If
        ' The label and colours follow the saved floor-ratio print mode. Unchecked shows the A3
        ' landscape text in white on teal, and Check性能床倍率 is highlighted only when TaiSinTokyu or
        ' TaiHuTokyu is above 1. Checked shows the A4 text in black on white, and Check性能床倍率 is
        ' reset without that condition.
        If Check床倍率印刷.Checked = False Then
            Label印刷方法.Text = " 床倍率のみ A3 横方向で印刷"
            Label印刷方法.ForeColor = Color.White
            Label印刷方法.BackColor = Color.Teal

            If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                Check性能床倍率.ForeColor = Color.White
            End If
            If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                Check性能床倍率.BackColor = Color.Teal
            End If
            Check床倍率印刷.ForeColor = Color.White
            Check床倍率印刷.BackColor = Color.Teal
        Else
            Label印刷方法.Text = " 床倍率のみ A4 横方向で印刷"
            Label印刷方法.ForeColor = Color.Black
            Label印刷方法.BackColor = Color.White


            Check性能床倍率.ForeColor = Color.Black
            Check性能床倍率.BackColor = Color.White

            Check床倍率印刷.ForeColor = Color.Black
            Check床倍率印刷.BackColor = Color.White
        End If
        Sujikai3kaku = Val(KankyoSettei(404))
        If Sujikai3kaku = 1 Then
            Check筋かい表示.Checked = True
        Else
            Check筋かい表示.Checked = False
        End If
        ' KitenHyoji picks one of five origin radio buttons for values 0 to 4. Any other saved
        ' value selects none of them here, so the designer default stays.
        KitenHyoji = Val(KankyoSettei(407))
        If KitenHyoji = 0 Then
            Radio原点ＤＦ.Checked = True
        End If
        If KitenHyoji = 1 Then
            Radio原点左下.Checked = True
        End If
        If KitenHyoji = 2 Then
            Radio原点左上.Checked = True
        End If
        If KitenHyoji = 3 Then
            Radio原点右上.Checked = True
        End If
        If KitenHyoji = 4 Then
            Radio原点右下.Checked = True
        End If
        SumikadoChk = Val(KankyoSettei(405))
        If SumikadoChk = 1 Then
            Check隅角部.Checked = True
        Else
            Check隅角部.Checked = False
        End If
        TyokkaChk = Val(KankyoSettei(406))
        If TyokkaChk = 1 Then
            Check壁直下率.Checked = True
        Else
            Check壁直下率.Checked = False
        End If
        SikakuNamePrint = Val(KankyoSettei(408))
        If SikakuNamePrint = 1 Then
            Check建築士名印刷.Checked = True
        Else
            Check建築士名印刷.Checked = False
        End If
        ' Unlike the entries above, settings 414 and 410–413 are not copied into a global here.
        ' The check box is where their state is held from now on.
        If Val(KankyoSettei(414)) = 1 Then
            Checkズレ修正.Checked = True
        Else
            Checkズレ修正.Checked = False
        End If
        KanaHyojiDesu = Val(KankyoSettei(409))
        If KanaHyojiDesu = 1 Then
            Check金物数量.Checked = True
        Else
            Check金物数量.Checked = False
        End If
        If Val(KankyoSettei(410)) = 1 Then
            Check壁倍率表示.Checked = True
        Else
            Check壁倍率表示.Checked = False
        End If
        If Val(KankyoSettei(411)) = 1 Then
            CheckＮ値表示.Checked = True
        Else
            CheckＮ値表示.Checked = False
        End If
        If Val(KankyoSettei(412)) = 1 Then
            Check室名表示.Checked = True
        Else
            Check室名表示.Checked = False
        End If

        If Val(KankyoSettei(413)) = 1 Then
            Check頁印刷中央下.Checked = True
        Else
            Check頁印刷中央下.Checked = False
        End If


        ' This override must come after setting 406 is applied at TyokkaChk. A saved 1 would
        ' otherwise leave the direct-below box ticked on a one-storey building.
        If Kaidate = 0 Then
            Check壁直下率.Checked = False
            Check壁直下率.Enabled = False
        End If
        ' With three storeys (Kaidate = 2), the frame-elevation sheets in all three directions,
        ' the N-value list and the notes option are turned off.
        If Kaidate = 2 Then
            Check軸組Ｘ方向.Enabled = False
            Check軸組Ｙ方向.Enabled = False
            Check軸組斜め方向.Enabled = False
            CheckＮ値一覧.Enabled = False
            Check補足説明.Enabled = False
        End If

        ' The special-wall list is enabled only if some CadData row, from 1 to LineCount, has type
        ' 4, column 10 equal to 30 and a positive Val of column 15. The loop stops at the first
        ' such row. With LineCount 0 the option stays off.
        Check特殊壁仕様一覧.Enabled = False
        For I = 1 To LineCount
            If CadData(I, 0) = 4 AndAlso CadData(I, 10) = 30 Then
                If Val(CadData(I, 15)) > 0 Then
                    Check特殊壁仕様一覧.Enabled = True
                    Exit For
                End If
            End If
        Next I

        ' The wall-ratio sheet always starts ticked. The floor-area option follows JusokuChk and
        ' is disabled and cleared when it is False.
        If JusokuChk = False Then
            Check壁率比.Checked = True
            Check14床面積.Enabled = False
            Check14床面積.Checked = False
        Else
            Check壁率比.Checked = True
            Check14床面積.Checked = True
        End If

        Check偏心率.Checked = True
        Checkカラー印刷.Checked = False

        If GRIDONCHK = True Then
            Checkグリッド印刷.Checked = True
        Else
            Checkグリッド印刷.Checked = False
        End If

        Text軸組Ｘ方向Ｙ名.Text = ""
        Text軸組Ｙ方向Ｘ名.Text = ""
        Text軸組斜め軸.Text = ""
        Text印刷部数.Text = ""
        Radio全頁印刷有.Checked = True
        Label11.Enabled = False
        Text印刷開始番号.Enabled = False
        ' Page-range printing starts with the all-pages option. The start-number box is disabled
        ' and given 1, which VB converts to the text "1".
        Text印刷開始番号.Text = 1

        InjiTyosei = 5
        KabeBairituHyojiChk = True '初期値にて壁倍率を印刷する
        JUNKabeHyojiCHK = False '初期値にて準耐壁を表 示する
        If DATEinsatuCHK = 1 Then
            Check日付印刷.Checked = True
        Else
            Check日付印刷.Checked = False
        End If

        ' Each KabeJusokuData table for floors 1 to 3 and sides UX, DX, LY and RY holds up to 100
        ' rows. Its count is the number of rows before the first row whose column 1 is 0. For
        ' example, rows 1–3 filled and row 4 zero gives I = 4 and a count of 3. If all 100 rows
        ' are non-zero, no count is written and the earlier value stays.
        For I = 1 To 100
            If KabeJusokuData1UX(I, 1) = 0 Then
                JusokuUXcount(1) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData1DX(I, 1) = 0 Then
                JusokuDXcount(1) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData1LY(I, 1) = 0 Then
                JusokuLYcount(1) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData1RY(I, 1) = 0 Then
                JusokuRYcount(1) = I - 1
                Exit For
            End If
        Next I

        For I = 1 To 100
            If KabeJusokuData2UX(I, 1) = 0 Then
                JusokuUXcount(2) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData2DX(I, 1) = 0 Then
                JusokuDXcount(2) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData2LY(I, 1) = 0 Then
                JusokuLYcount(2) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData2RY(I, 1) = 0 Then
                JusokuRYcount(2) = I - 1
                Exit For
            End If
        Next I

        For I = 1 To 100
            If KabeJusokuData3UX(I, 1) = 0 Then
                JusokuUXcount(3) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData3DX(I, 1) = 0 Then
                JusokuDXcount(3) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData3LY(I, 1) = 0 Then
                JusokuLYcount(3) = I - 1
                Exit For
            End If
        Next I
        For I = 1 To 100
            If KabeJusokuData3RY(I, 1) = 0 Then
                JusokuRYcount(3) = I - 1
                Exit For
            End If
        Next I
        ' The result slots come in mark/value pairs. Marks sit at 0, 1, 2, 6 and 8 and start as
        ' "－". The value texts sit at 3, 4, 5, 7 and 9 and start empty. The pairs are 8/9 required
        ' amount, 0/3 eccentricity, 1/4 first wall-ratio test, 2/5 second test and 6/7 third test.
        ' Any slot not reached below prints these defaults.
        For I = 0 To 2
            TatemonoHanteiHouhouX(I) = "－"
            TatemonoHanteiHouhouY(I) = "－"
            TatemonoHanteiHouhouX(I + 3) = ""
            TatemonoHanteiHouhouY(I + 3) = ""
        Next
        TatemonoHanteiHouhouX(6) = "－"
        TatemonoHanteiHouhouY(6) = "－"
        TatemonoHanteiHouhouX(7) = ""
        TatemonoHanteiHouhouY(7) = ""

        TatemonoHanteiHouhouX(8) = "－"
        TatemonoHanteiHouhouY(8) = "－"
        TatemonoHanteiHouhouX(9) = ""
        TatemonoHanteiHouhouY(9) = ""

        'X 必要壁量計算
        For I = 0 To Kaidate
            If HituyoKabeRyoX(I + 1) = 0 Or HituyoKabeRyoY(I + 1) = 0 Then
                GoTo P2
            End If
        Next
        ' The X required-amount mark turns "×" if any floor needs more than it has. Ratu2 starts
        ' at 10 and tracks the smallest ratio, and tyokaName records that floor. A strict > keeps
        ' the first floor on ties. If every ratio is 10 or more, the text becomes "10.00" with no
        ' floor name.
        TatemonoHanteiHouhouX(8) = "○"
        Dim Ratu1, Ratu2 As Object
        Dim tyokaName As Object
        Ratu2 = 10
        tyokaName = ""
        For I = 0 To Kaidate
            If HituyoKabeRyoX(I + 1) > SumKabeRyoX1(I + 1) Then
                TatemonoHanteiHouhouX(8) = "×"
            End If
            ' The ratio is truncated, not rounded, to two decimals. For example, a sum of 23.456
            ' against 20 gives 2345.6 / 20 = 117.28, Fix gives 117, and the result is 1.17.
            Ratu1 = Fix(SumKabeRyoX1(I + 1) * 100 / HituyoKabeRyoX(I + 1)) / 100
            If Ratu2 > Ratu1 Then
                Ratu2 = Ratu1
                If I = 0 Then
                    tyokaName = "（１階）"
                End If
                If I = 1 Then
                    tyokaName = "（２階）"
                End If
                If I = 2 Then
                    tyokaName = "（３階）"
                End If
            End If
        Next I
        TatemonoHanteiHouhouX(9) = Format(Ratu2, "0.00") & tyokaName
        'X 同一床面積あたり壁量
        TatemonoHanteiHouhouX(0) = "○"
        Ratu2 = -1
        tyokaName = ""
        For I = 0 To Kaidate
            ' Fix(x*100 + 0.9)/100 rounds up to two decimals unless the part past the hundredth is
            ' under 0.1 of a hundredth. For example, 0.3012 gives 30.12 + 0.9 = 31.02, so 0.31.
            ' But 0.3005 gives 30.95, so 0.30. A floor fails only when this rounded value is above
            ' the allowed value.
            If Fix((HensinRituX(I + 1) * 100) + 0.9) / 100 > KyoyoHensinRitu Then
                TatemonoHanteiHouhouX(0) = "×"
            End If
            If Ratu2 < HensinRituX(I + 1) Then
                Ratu2 = HensinRituX(I + 1)
                If I = 0 Then
                    tyokaName = "（１階）"
                End If
                If I = 1 Then
                    tyokaName = "（２階）"
                End If
                If I = 2 Then
                    tyokaName = "（３階）"
                End If
            End If
        Next I
        Ratu2 = Fix((Ratu2 * 100) + 0.9) / 100
        TatemonoHanteiHouhouX(3) = Format(Ratu2, "0.00") & tyokaName

        'X 各軸壁率比
        If TatemonoHanteiHouhouX(0) = "○" Then

            'XX 各軸壁基準法(1)
        ElseIf JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            TatemonoHanteiHouhouX(1) = "○"
            ' Ratu2 starts at 2 because a smaller÷larger ratio never exceeds 1, so the first floor
            ' always replaces it.
            Ratu2 = 2
            tyokaName = ""
            For I = 0 To Kaidate
                If JusokuRituX(I + 1, 0) <= JusokuRituX(I + 1, 1) Then
                    '端部側での計算
                    If JusokuRituX(I + 1, 1) <= 0 Then
                        JusokuKabeRitu(I + 1, 1) = 0
                    Else
                        JusokuKabeRitu(I + 1, 1) = Fix(JusokuRituX(I + 1, 0) / JusokuRituX(I + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(I + 1, 0) > JusokuRituX(I + 1, 1) Then
                    '中央側での計算
                    If JusokuRituX(I + 1, 0) <= 0 Then
                        JusokuKabeRitu(I + 1, 1) = 0
                    Else
                        JusokuKabeRitu(I + 1, 1) = Fix(JusokuRituX(I + 1, 1) / JusokuRituX(I + 1, 0) * 100) / 100
                    End If
                End If
                If JusokuKabeRitu(I + 1, 1) < 0.5 Then
                    TatemonoHanteiHouhouX(1) = "×"
                End If
                If Ratu2 > JusokuKabeRitu(I + 1, 1) Then
                    Ratu2 = JusokuKabeRitu(I + 1, 1)
                    If I = 0 Then
                        tyokaName = "（１階）"
                    End If
                    If I = 1 Then
                        tyokaName = "（２階）"
                    End If
                    If I = 2 Then
                        tyokaName = "（３階）"
                    End If
                End If
            Next I
            TatemonoHanteiHouhouX(4) = Format(Ratu2, "0.00") & tyokaName
            ' Tests 2 and 3 run only when test 1 fails. If test 1 passes, slots 2, 5, 6 and 7 keep
            ' their defaults.
            If TatemonoHanteiHouhouX(1) = "○" Then

                'X 各軸壁基準法(2)
            Else
                TatemonoHanteiHouhouX(2) = "○"
                Ratu2 = 10
                tyokaName = ""
                For I = 0 To Kaidate

                    ' Test 2 needs both JusokuRituX values of every floor to be at least 1. Slot 5
                    ' shows the smallest of all those values across the floors, with the floor
                    ' where it first appears.
                    If JusokuRituX(I + 1, 0) >= 1 And JusokuRituX(I + 1, 1) >= 1 Then
                    Else
                        TatemonoHanteiHouhouX(2) = "×"
                    End If
                    If Ratu2 > JusokuRituX(I + 1, 0) Then
                        Ratu2 = JusokuRituX(I + 1, 0)
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                    If Ratu2 > JusokuRituX(I + 1, 1) Then
                        Ratu2 = JusokuRituX(I + 1, 1)
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                Next I
                TatemonoHanteiHouhouX(5) = Format(Ratu2, "0.00") & tyokaName

                'X 各軸壁基準法(3)
                TatemonoHanteiHouhouX(6) = "○"
                Ratu1 = 0
                Ratu2 = 10
                tyokaName = ""
                For I = 0 To Kaidate

                    ' Test 3 divides the X wall sum by JisinjiKabeRyo for each floor, truncated to
                    ' two decimals. Any floor under 1.5 fails. Slot 7 shows the smallest quotient.
                    ' For example, 30.2 / 20 gives 1.51, which passes.
                    Ratu1 = Fix((SumKabeRyoX1(I + 1) * 100) / JisinjiKabeRyo(I + 1)) / 100
                    If Ratu1 < 1.5 Then
                        TatemonoHanteiHouhouX(6) = "×"
                    End If
                    If Ratu2 > Ratu1 Then
                        Ratu2 = Ratu1
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                Next I

                TatemonoHanteiHouhouX(7) = Format(Ratu2, "0.00") & tyokaName
            End If
        Else '各軸壁基準法(1)ｘ方向否定時
            TatemonoHanteiHouhouX(1) = "○"
            Ratu2 = 2
            tyokaName = ""
            For I = 0 To Kaidate
                If JusokuRituX(I + 1, 0) <= JusokuRituX(I + 1, 1) Then
                    '端部側での計算
                    If JusokuRituX(I + 1, 1) <= 0 Then
                        JusokuKabeRitu(I + 1, 1) = 0
                    Else
                        JusokuKabeRitu(I + 1, 1) = Fix(JusokuRituX(I + 1, 0) / JusokuRituX(I + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(I + 1, 0) > JusokuRituX(I + 1, 1) Then
                    '中央側での計算
                    If JusokuRituX(I + 1, 0) <= 0 Then
                        JusokuKabeRitu(I + 1, 1) = 0
                    Else
                        JusokuKabeRitu(I + 1, 1) = Fix(JusokuRituX(I + 1, 1) / JusokuRituX(I + 1, 0) * 100) / 100
                    End If
                End If
                If JusokuKabeRitu(I + 1, 1) < 0.5 And (JusokuRituX(I + 1, 0) < 1 Or JusokuRituX(I + 1, 1) < 1) Then
                    TatemonoHanteiHouhouX(1) = "×"
                    If I = 0 Then
                        TatemonoHanteiHouhouX(4) = "（１階）"
                    End If
                    If I = 1 Then
                        TatemonoHanteiHouhouX(4) = TatemonoHanteiHouhouX(4) & "（２階）"
                    End If
                    If I = 2 Then
                        TatemonoHanteiHouhouX(4) = TatemonoHanteiHouhouX(4) & "（３階）"
                    End If
                End If
            Next I
        End If

        'Y 必要壁量計算
        TatemonoHanteiHouhouY(8) = "○"
        Ratu2 = 10
        tyokaName = ""
        For I = 0 To Kaidate
            If HituyoKabeRyoY(I + 1) > SumKabeRyoY1(I + 1) Then
                TatemonoHanteiHouhouY(8) = "×"
            End If
            Ratu1 = Fix(SumKabeRyoY1(I + 1) * 100 / HituyoKabeRyoY(I + 1)) / 100
            If Ratu2 > Ratu1 Then
                Ratu2 = Ratu1
                If I = 0 Then
                    tyokaName = "（１階）"
                End If
                If I = 1 Then
                    tyokaName = "（２階）"
                End If
                If I = 2 Then
                    tyokaName = "（３階）"
                End If
            End If
        Next I
        TatemonoHanteiHouhouY(9) = Format(Ratu2, "0.00") & tyokaName
        'Y 同一床面積あたり壁量
        TatemonoHanteiHouhouY(0) = "○"
        Ratu2 = -1
        tyokaName = ""
        For I = 0 To Kaidate
            If Fix((HensinRituY(I + 1) * 100) + 0.9) / 100 > KyoyoHensinRitu Then
                TatemonoHanteiHouhouY(0) = "×"
            End If
            If Ratu2 < HensinRituY(I + 1) Then
                Ratu2 = HensinRituY(I + 1)
                If I = 0 Then
                    tyokaName = "（１階）"
                End If
                If I = 1 Then
                    tyokaName = "（２階）"
                End If
                If I = 2 Then
                    tyokaName = "（３階）"
                End If
            End If
        Next I
        Ratu2 = Fix((Ratu2 * 100) + 0.9) / 100
        TatemonoHanteiHouhouY(3) = Format(Ratu2, "0.00") & tyokaName
        'Y 各軸壁率比
        If TatemonoHanteiHouhouX(0) = "○" And TatemonoHanteiHouhouY(0) = "○" Then
            Check壁率比.Checked = False
        End If
        'YY 各軸壁基準法(1)
        If TatemonoHanteiHouhouY(0) = "○" Then

            'YY 各軸壁基準法(2)
        ElseIf JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            TatemonoHanteiHouhouY(1) = "○"
            Ratu2 = 2
            tyokaName = ""
            For I = 0 To Kaidate
                If JusokuRituY(I + 1, 0) <= JusokuRituY(I + 1, 1) Then
                    '端部側での計算
                    If JusokuRituY(I + 1, 1) <= 0 Then
                        JusokuKabeRitu(I + 1, 0) = 0
                    Else
                        JusokuKabeRitu(I + 1, 0) = Fix(JusokuRituY(I + 1, 0) / JusokuRituY(I + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(I + 1, 0) > JusokuRituY(I + 1, 1) Then
                    '中央側での計算
                    If JusokuRituY(I + 1, 0) <= 0 Then
                        JusokuKabeRitu(I + 1, 0) = 0
                    Else
                        JusokuKabeRitu(I + 1, 0) = Fix(JusokuRituY(I + 1, 1) / JusokuRituY(I + 1, 0) * 100) / 100
                    End If
                End If
                If JusokuKabeRitu(I + 1, 0) < 0.5 Then
                    TatemonoHanteiHouhouY(1) = "×"
                End If
                If Ratu2 > JusokuKabeRitu(I + 1, 0) Then
                    Ratu2 = JusokuKabeRitu(I + 1, 0)
                    If I = 0 Then
                        tyokaName = "（１階）"
                    End If
                    If I = 1 Then
                        tyokaName = "（２階）"
                    End If
                    If I = 2 Then
                        tyokaName = "（３階）"
                    End If
                End If
            Next I
            TatemonoHanteiHouhouY(4) = Format(Ratu2, "0.00") & tyokaName
            If TatemonoHanteiHouhouY(1) = "○" Then

                'YY 各軸壁基準法(2)
            Else
                TatemonoHanteiHouhouY(2) = "○"
                Ratu2 = 10
                tyokaName = ""
                For I = 0 To Kaidate

                    If JusokuRituY(I + 1, 0) >= 1 And JusokuRituY(I + 1, 1) >= 1 Then
                    Else
                        TatemonoHanteiHouhouY(2) = "×"
                    End If
                    If Ratu2 > JusokuRituY(I + 1, 0) Then
                        Ratu2 = JusokuRituY(I + 1, 0)
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                    If Ratu2 > JusokuRituY(I + 1, 1) Then
                        Ratu2 = JusokuRituY(I + 1, 1)
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                Next I
                TatemonoHanteiHouhouY(5) = Format(Ratu2, "0.00") & tyokaName

                'YY 各軸壁基準法(3)
                TatemonoHanteiHouhouY(6) = "○"
                Ratu1 = 0
                Ratu2 = 10
                tyokaName = ""
                For I = 0 To Kaidate

                    Ratu1 = Fix((SumKabeRyoY1(I + 1) * 100) / JisinjiKabeRyo(I + 1)) / 100
                    If Ratu1 < 1.5 Then
                        TatemonoHanteiHouhouY(6) = "×"
                    End If
                    If Ratu2 > Ratu1 Then
                        Ratu2 = Ratu1
                        If I = 0 Then
                            tyokaName = "（１階）"
                        End If
                        If I = 1 Then
                            tyokaName = "（２階）"
                        End If
                        If I = 2 Then
                            tyokaName = "（３階）"
                        End If
                    End If
                Next I

                TatemonoHanteiHouhouY(7) = Format(Ratu2, "0.00") & tyokaName
            End If
        Else '各軸壁基準法(1)ｙ方向否定時
            TatemonoHanteiHouhouY(1) = "○"
            Ratu2 = 2
            tyokaName = ""
            For I = 0 To Kaidate
                If JusokuRituY(I + 1, 0) <= JusokuRituY(I + 1, 1) Then
                    '端部側での計算
                    If JusokuRituY(I + 1, 1) <= 0 Then
                        JusokuKabeRitu(I + 1, 0) = 0
                    Else
                        JusokuKabeRitu(I + 1, 0) = Fix(JusokuRituY(I + 1, 0) / JusokuRituY(I + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(I + 1, 0) > JusokuRituY(I + 1, 1) Then
                    '中央側での計算
                    If JusokuRituY(I + 1, 0) <= 0 Then
                        JusokuKabeRitu(I + 1, 0) = 0
                    Else
                        JusokuKabeRitu(I + 1, 0) = Fix(JusokuRituY(I + 1, 1) / JusokuRituY(I + 1, 0) * 100) / 100
                    End If
                End If
                ' Same combined test as the X case: a floor fails only when its ratio is under 0.5
                ' and one of its two values is also under 1. Failing floor names are appended into
                ' slot 4 of the Y results.
                If JusokuKabeRitu(I + 1, 0) < 0.5 And (JusokuRituY(I + 1, 0) < 1 Or JusokuRituY(I + 1, 1) < 1) Then
                    TatemonoHanteiHouhouY(1) = "×"
                    If I = 0 Then
                        TatemonoHanteiHouhouY(4) = "（１階）"
                    End If
                    If I = 1 Then
                        TatemonoHanteiHouhouY(4) = TatemonoHanteiHouhouY(4) & "（２階）"
                    End If
                    If I = 2 Then
                        TatemonoHanteiHouhouY(4) = TatemonoHanteiHouhouY(4) & "（３階）"
                    End If
                End If
            Next I
        End If
' Reached after the calculations or straight from the zero-required guard. Everything from here on
' runs in both cases.
P2:
        ' When maincad's Check枠組壁工法 is ticked, the frame-elevation, N-value, hardware, wall-ratio
        ' display and room-name options are cleared and disabled, together with the three
        ' axis-name text boxes. The earlier restore from KankyoSettei therefore does not decide
        ' these boxes.
        If maincad.Check枠組壁工法.Checked = True Then
            Check軸組Ｘ方向.Checked = False
            Check軸組Ｙ方向.Checked = False
            CheckＮ値一覧.Checked = False
            Check補足説明.Checked = False
            Check軸組斜め方向.Checked = False
            Check平面図金物.Checked = False
            Check壁倍率表示.Checked = False
            Check金物一覧表.Checked = False
            CheckＮ値表示.Checked = False
            Check室名表示.Checked = False

            Check軸組Ｘ方向.Enabled = False
            Check軸組Ｙ方向.Enabled = False
            CheckＮ値一覧.Enabled = False
            Check補足説明.Enabled = False
            Check軸組斜め方向.Enabled = False
            Check平面図金物.Enabled = False
            Check壁倍率表示.Enabled = False
            Check金物一覧表.Enabled = False
            CheckＮ値表示.Enabled = False
            Check室名表示.Enabled = False

            Text軸組Ｘ方向Ｙ名.Enabled = False
            Text軸組Ｙ方向Ｘ名.Enabled = False
            Text軸組斜め軸.Enabled = False
        End If

        ' Only two print fonts are accepted. Any other value is replaced, and the new value is
        ' also written to KankyoSettei(67) so the stored setting and InsatuFont agree.
        If InsatuFont = "ＭＳ ゴシック" Or InsatuFont = "ＭＳ 明朝" Then
        Else
            InsatuFont = "ＭＳ ゴシック"
            KankyoSettei(67) = "ＭＳ ゴシック"
        End If

        '平面図の、Ｙ通りがない場合
        YTori = 0
        If SinCount > 0 Then
            For I = 1 To SinCount
                If SinData(I, 0) = 2 And SinData(I, 7) = 2 Then   'Ｙ寸法線で軸組欄表示の指定あり
                    If YTori = 0 Then
                        YTori = SinData(I, 9)
                    Else
                        If YTori > SinData(I, 9) Then
                            YTori = SinData(I, 9)
                        End If
                    End If
                End If
            Next I
        End If
        ' With no such Y row, the X-direction frame sheet and the N-value list are cleared and
        ' disabled. The X search below likewise controls the Y-direction sheet.
        If YTori = 0 Then
            Check軸組Ｘ方向.Enabled = False
            Check軸組Ｘ方向.Checked = False
            CheckＮ値一覧.Enabled = False
            CheckＮ値一覧.Checked = False
        End If

        '平面図の、Ｘ通しがない場合
        XTori = 0
        If SinCount > 0 Then
            For I = 1 To SinCount
                If SinData(I, 0) = 1 And SinData(I, 7) = 2 Then   'ｘ寸法線で軸組欄表示の指定あり
                    If XTori = 0 Then
                        XTori = SinData(I, 9)
                    Else
                        If XTori > SinData(I, 9) Then
                            XTori = SinData(I, 9)
                        End If
                    End If
                End If
            Next I
        End If
        If XTori = 0 Then
            Check軸組Ｙ方向.Enabled = False
            Check軸組Ｙ方向.Checked = False
            CheckＮ値一覧.Enabled = False
            CheckＮ値一覧.Checked = False
        End If
        ' The program-type checks are not reached by falling through. Control goes to P5, which
        ' zeroes the ten PrintkakuninChk values, and then jumps back to P4. The values therefore
        ' always start from 0 before any branch below sets them.
        GoTo P5

        '無償に切り替えた為、下記のコードを一部変更
P4:
        ' When PTypeChk is already 1, this whole block is skipped. Otherwise the result depends on
        ' whether any of three helper executables sits in the startup folder. If one does, the
        ' work file in TempPath is read. If none does, registry values are read.
        If PTypeChk <> 1 Then

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then

                ' The work file must hold at least three lines: a selection text, USBID and a
                ' date. If a line is missing or the date does not convert, the read fails and
                ' ErrExit shows the general message. With no file, PTypeChk becomes 1.
                If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                    PTypeChk = 1

                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    SelectPath = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    NENGAPPI = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each selection text is paired with one process name. If that process is
                    ' running, PTypeChk is set, the PrintkakuninChk values are set, and control
                    ' jumps past the fallback. If no process matches, PTypeChk becomes 1. An
                    ' unknown selection text also gives 1.
                    If SelectPath = "一般壁量計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff counts whole day boundaries, so the stored date must
                                ' fall on the same calendar day as Datechk. Me.Close() does not
                                ' leave this handler: the statements after it still run and the
                                ' form closes once loading ends.
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' These ten fixed values are compared with the same constants at
                                ' the end of the load. They are set in this branch only when the
                                ' matching process is found.
                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78

                                PrintkakuninChk5 = 24

                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51

                                PrintkakuninChk4 = 13


                                GoTo P6
                            End If
                        Next
                        PTypeChk = 1
P6:
                    ElseIf SelectPath = "一般壁量計算Pro" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78

                                PrintkakuninChk5 = 24

                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51

                                PrintkakuninChk4 = 13
                                GoTo P7
                            End If
                        Next
                        PTypeChk = 1
P7:
                    ElseIf SelectPath = "性能表示計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78

                                PrintkakuninChk5 = 24

                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51

                                PrintkakuninChk4 = 13
                                GoTo P8
                            End If
                        Next
                        PTypeChk = 1
P8:
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else

                ' The stored value is Base64 text decoded as UTF-8. Malformed Base64 throws and
                ' goes to ErrExit. An empty value requests a close but execution continues.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()

                Dim dataasu() As Byte
                dataasu = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dataasu)

                'システム時間改ざんチェック

                Time_PASSWORD1(0) = ""
                ' Each of the four settings adds its 2nd and 3rd characters only when it is
                ' exactly four characters long. For example, "a12b" adds "12". Other lengths add
                ' nothing, so the result can be shorter than eight characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""

                ' OpenSubKey returns Nothing when the subkey is absent. In that case
                ' Time_PASSWORD1(3) and (2) stay empty.
                Dim key1 As RegistryKey
                key1 = Registry.CurrentUser
                key1 = key1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                ' In this registry branch the ten PrintkakuninChk values are always set, whatever
                ' the later checks decide.
                PrintkakuninChk2 = 75

                PrintkakuninChk8 = 35

                PrintkakuninChk3 = 91

                PrintkakuninChk7 = 78

                PrintkakuninChk5 = 24


                PrintkakuninChk0 = 69

                PrintkakuninChk6 = 46

                PrintkakuninChk1 = 31

                PrintkakuninChk9 = 51

                PrintkakuninChk4 = 13

                If key1 Is Nothing Then
                Else
                    W = key1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins the ProNo08, ProNo09 and ProNo10 values with "-"
                    ' between them.
                    Time_PASSWORD1(2) = key1.GetValue("ProNo08")
                    W = key1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = key1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before PasswordCHK13 runs. Any other value can only come
                ' from that call.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK13()
                End If


            End If

        End If

        ' For the listed PTypeChk values with HozonCHK set, or when both TaiSinTokyu and
        ' TaiHuTokyu are 1, the whole performance section is cleared and disabled. Its S_ results
        ' are then not computed at all.
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And HozonCHK) Or (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Check性能概要.Checked = False
            Check性能平面図.Checked = False
            Check性能水平構面.Checked = False
            Check性能床区画.Checked = False
            Check性能壁仕様.Checked = False
            Check性能壁量計算.Checked = False
            Check性能水平構面仕様.Checked = False
            Check性能耐力壁線.Checked = False
            Check性能火打構面.Checked = False
            Check性能胴差通し柱.Checked = False
            Check性能床倍率.Checked = False
            GroupBox2.Enabled = False
            GroupBox2EnablChk = False
            Buttonプレビュー床.Enabled = False
            Check床倍率印刷.Visible = False
            Label印刷方法.Visible = False
            Check性能階高表示.Checked = False
            Check性能階高表示.Enabled = False
        Else
            ' The performance slots pair mark 0 with value 2 for the required amount, and mark 1
            ' with value 3 for eccentricity. Floor names here use the " (1F)" form instead of the
            ' Japanese labels.
            For I = 0 To 1
                S_TatemonoHanteiHouhouX(I) = "－"
                S_TatemonoHanteiHouhouY(I) = "－"
                S_TatemonoHanteiHouhouX(I + 2) = ""
                S_TatemonoHanteiHouhouY(I + 2) = ""
            Next

            For I = 0 To Kaidate
                ' Any zero required amount in the performance figures skips the divisions below.
                ' The performance results then keep the "－" and empty defaults set above.
                If Seino_HituyoKabeRyoX(I + 1) = 0 Or Seino_HituyoKabeRyoY(I + 1) = 0 Then
                    GoTo P3
                End If
            Next

            'X 必要壁量計算
            S_TatemonoHanteiHouhouX(0) = "○"
            Ratu2 = 10
            tyokaName = ""
            For I = 0 To Kaidate
                If Seino_HituyoKabeRyoX(I + 1) > Seino_SumKabeRyoX(I + 1) Then
                    S_TatemonoHanteiHouhouX(0) = "×"
                End If
                Ratu1 = Fix(Seino_SumKabeRyoX(I + 1) * 100 / Seino_HituyoKabeRyoX(I + 1)) / 100
                If Ratu2 > Ratu1 Then
                    Ratu2 = Ratu1
                    If I = 0 Then
                        tyokaName = " (1F)"
                    End If
                    If I = 1 Then
                        tyokaName = " (2F)"
                    End If
                    If I = 2 Then
                        tyokaName = " (3F)"
                    End If
                End If
            Next I
            S_TatemonoHanteiHouhouX(2) = Format(Ratu2, "0.00") & tyokaName

            ' The same round-up rule and largest-value search as the eccentricity loops above.
            ' Slot 3 shows the largest rounded value.
            S_TatemonoHanteiHouhouX(1) = "○"
            Ratu2 = -1
            tyokaName = ""
            For I = 0 To Kaidate
                If Fix((Seino_HensinRituX(I + 1) * 100) + 0.9) / 100 > KyoyoHensinRitu Then
                    S_TatemonoHanteiHouhouX(1) = "×"
                End If
                If Ratu2 < Seino_HensinRituX(I + 1) Then
                    Ratu2 = Seino_HensinRituX(I + 1)
                    If I = 0 Then
                        tyokaName = " (1F)"
                    End If
                    If I = 1 Then
                        tyokaName = " (2F)"
                    End If
                    If I = 2 Then
                        tyokaName = " (3F)"
                    End If
                End If
            Next I
            Ratu2 = Fix((Ratu2 * 100) + 0.9) / 100
            S_TatemonoHanteiHouhouX(3) = Format(Ratu2, "0.00") & tyokaName

            'Y 必要壁量計算
            S_TatemonoHanteiHouhouY(0) = "○"
            Ratu2 = 10
            tyokaName = ""
            For I = 0 To Kaidate
                If Seino_HituyoKabeRyoY(I + 1) > Seino_SumKabeRyoY(I + 1) Then
                    S_TatemonoHanteiHouhouY(0) = "×"
                End If
                Ratu1 = Fix(Seino_SumKabeRyoY(I + 1) * 100 / Seino_HituyoKabeRyoY(I + 1)) / 100
                If Ratu2 > Ratu1 Then
                    Ratu2 = Ratu1
                    If I = 0 Then
                        tyokaName = " (1F)"
                    End If
                    If I = 1 Then
                        tyokaName = " (2F)"
                    End If
                    If I = 2 Then
                        tyokaName = " (3F)"
                    End If
                End If
            Next I
            S_TatemonoHanteiHouhouY(2) = Format(Ratu2, "0.00") & tyokaName

            S_TatemonoHanteiHouhouY(1) = "○"
            Ratu2 = -1
            tyokaName = ""
            For I = 0 To Kaidate
                If Fix((Seino_HensinRituY(I + 1) * 100) + 0.9) / 100 > KyoyoHensinRitu Then
                    S_TatemonoHanteiHouhouY(1) = "×"
                End If
                If Ratu2 < Seino_HensinRituY(I + 1) Then
                    Ratu2 = Seino_HensinRituY(I + 1)
                    If I = 0 Then
                        tyokaName = " (1F)"
                    End If
                    If I = 1 Then
                        tyokaName = " (2F)"
                    End If
                    If I = 2 Then
                        tyokaName = " (3F)"
                    End If
                End If
            Next I
            Ratu2 = Fix((Ratu2 * 100) + 0.9) / 100
            S_TatemonoHanteiHouhouY(3) = Format(Ratu2, "0.00") & tyokaName

' Reached after the performance calculations or from the zero guard. The loop disables both
' options on each row until it meets a type 41 row, then enables and ticks them and stops. So the
' final state depends only on whether such a row exists. With LineCount 0 the loop does not run,
' and both the controls and JunKabeUmuChk keep their earlier state.
P3:
            For I = 1 To LineCount
                If CadData(I, 0) = 41 Then
                    Check性能平面図.Enabled = True
                    Check性能壁仕様.Enabled = True
                    Check性能平面図.Checked = True
                    Check性能壁仕様.Checked = True
                    JunKabeUmuChk = True
                    Exit For
                End If
                Check性能平面図.Enabled = False
                Check性能壁仕様.Enabled = False
                Check性能平面図.Checked = False
                Check性能壁仕様.Checked = False
                JunKabeUmuChk = False
            Next I
        End If

        ' SetugoItiran is called only when SinData has at least one type 2 row and at least one
        ' type 1 row whose column 7 is 2. Missing either one jumps straight to P11. A SinCount of
        ' 0 skips the whole test.
        If SinCount <> 0 Then
            For I = 1 To SinCount
                If SinData(I, 0) = 2 And SinData(I, 7) = 2 Then
                    GoTo P9
                End If
            Next I
            GoTo P11
P9:
            For I = 1 To SinCount
                If SinData(I, 0) = 1 And SinData(I, 7) = 2 Then
                    GoTo P10
                End If
            Next I
            GoTo P11
P10:
            Call SetugoItiran()
        End If
P11:
        ' The progress display on maincad is completed and hidden here, on every path that reaches
        ' this point.
        maincad.ProgressBar進捗.Value = 100
        maincad.Panel進捗.Visible = False
        Cursor.Current = Cursors.Default

        ' With no floor area stored for index 1, the floor-area breakdown sheet is cleared and
        ' disabled.
        If TyokuYukaMenseki(1) = 0 Then
            Check床面積内訳.Checked = False
            Check床面積内訳.Enabled = False
        End If

        ' A second pass over CadData can only enable options. The special-wall list is enabled
        ' again by the same test as before. The bearing-wall list is enabled for any other type 4
        ' row when Check枠組壁工法 is unticked. Column 10 is compared as the text "30" through W.
        For I = 1 To LineCount
            W = CadData(I, 10)
            If CadData(I, 0) = 4 And W = "30" And Val(CadData(I, 15)) > 0 Then
                Check特殊壁仕様一覧.Enabled = True
            ElseIf CadData(I, 0) = 4 And W <> "30" AndAlso maincad.Check枠組壁工法.Checked = False Then
                Check耐力壁仕様一覧.Enabled = True
            End If
        Next I

        Text印刷部数.Text = "1"
        ' When reduced printing is on, the options it affects are shown in blue, but only those
        ' still enabled at this point.
        If Check縮小印刷.Checked = True Then
            If Check14床面積.Enabled = True Then
                Check14床面積.ForeColor = Color.Blue
            End If
            If Check軸組Ｘ方向.Enabled = True Then
                Check軸組Ｘ方向.ForeColor = Color.Blue
            End If
            If Check軸組Ｙ方向.Enabled = True Then
                Check軸組Ｙ方向.ForeColor = Color.Blue
            End If
            If Check軸組斜め方向.Enabled = True Then
                Check軸組斜め方向.ForeColor = Color.Blue
            End If
            If Check性能水平構面.Enabled = True Then
                Check性能水平構面.ForeColor = Color.Blue
            End If
            Check縮小印刷.ForeColor = Color.Blue
        End If
        ' TyokuPrnSetteiKakuninChk stays False through all the setting restores above and turns
        ' True only here, once the check boxes hold their final states.
        TyokuPrnSetteiKakuninChk = True

        ' From here, an error in reading the installed printers gives the printer-specific message
        ' at ErrExit.
        ErrChk = 1
        プリンター列挙List.Items.Clear()
        ' Printer names pass through a hidden list and then go into Comboプリンター, and the list is
        ' cleared again. The combo box itself is not cleared first, so items are only added to it.
        For Each PrnName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(PrnName)
        Next
        For I = 0 To プリンター列挙List.Items.Count - 1
            InjiFile = プリンター列挙List.Items(I).ToString()
            Comboプリンター.Items.Add(InjiFile)
        Next I
        プリンター列挙List.Items.Clear()

        ' A new PrintDocument supplies the system default printer name. A saved name in
        ' KankyoSettei(60) takes priority. When both are empty, the combo text is left as it is.
        Dim PrintDoc As New System.Drawing.Printing.PrintDocument
        PrinterName = PrintDoc.PrinterSettings.PrinterName
        Pinsatu = KankyoSettei(60)
        If Pinsatu = "" Then
            If PrinterName <> "" Then
                Comboプリンター.Text = PrinterName
            End If
        Else
            Comboプリンター.Text = Pinsatu
        End If

        If Val(KankyoSettei(400)) = 0 Then
            Check給紙方法.Checked = False
        Else
            Check給紙方法.Checked = True
        End If
        Combo給紙.Text = ""
        ' The paper-source combo is disabled unless the saved option is on. Only then does it
        ' receive the saved source from KankyoSettei(401).
        If Check給紙方法.Checked = False Then
            Combo給紙.Enabled = False
        Else
            Combo給紙.Text = KankyoSettei(401)
        End If

        ' PageKiroku entries 0 to 30 are cleared, so page records from an earlier print do not
        ' carry over.
        For I = 0 To 30
            PageKiroku(I) = 0
        Next I

        ' A second check pass with the same branches as P4. It does not touch the PrintkakuninChk
        ' values and calls PasswordCHK21 in the registry branch. PTypeChk can only end as 1, one
        ' of the values set here, or whatever PasswordCHK21 leaves.
        If PTypeChk <> 1 Then

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then

                If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                    PTypeChk = 1

                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    SelectPath = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    NENGAPPI = LineInput(fileNO)
                    FileClose(fileNO)

                    If SelectPath = "一般壁量計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo P12
                            End If
                        Next
                        PTypeChk = 1
P12:
                    ElseIf SelectPath = "一般壁量計算Pro" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo P13
                            End If
                        Next
                        PTypeChk = 1
P13:
                    ElseIf SelectPath = "性能表示計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo P14
                            End If
                        Next
                        PTypeChk = 1
P14:
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()

                Dim dataasu() As Byte
                dataasu = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dataasu)

                'システム時間改ざんチェック

                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""

                Dim key1 As RegistryKey
                key1 = Registry.CurrentUser
                key1 = key1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If key1 Is Nothing Then
                Else
                    W = key1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = key1.GetValue("ProNo08")
                    W = key1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = key1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If

            End If

        End If
        ' A third pass runs only for these two PTypeChk values. Here every failing path closes the
        ' form instead of setting PTypeChk to 1. After PasswordCHK25, a result of 1 also closes
        ' the form.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then

                If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                    Me.Close()
                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    SelectPath = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    NENGAPPI = LineInput(fileNO)
                    FileClose(fileNO)

                    If SelectPath = "一般壁量計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If

                                GoTo P15
                            End If
                        Next
                        Me.Close()
P15:
                    ElseIf SelectPath = "一般壁量計算Pro" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If

                                GoTo P16
                            End If
                        Next
                        Me.Close()
P16:
                    ElseIf SelectPath = "性能表示計算" Then
                        Dim ps As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In ps
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, NENGAPPI)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If


                                GoTo P17
                            End If
                        Next
                        Me.Close()
P17:
                    Else
                        Me.Close()
                    End If
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()

                Dim dataasu() As Byte
                dataasu = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dataasu)

                'システム時間改ざんチェック

                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""

                Dim key1 As RegistryKey
                key1 = Registry.CurrentUser
                key1 = key1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If key1 Is Nothing Then
                Else
                    W = key1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = key1.GetValue("ProNo08")
                    W = key1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = key1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK25()
                End If
                If PTypeChk = 1 Then Me.Close()
            End If
        End If
        ' Each of the ten values must still equal the constant set earlier. They are checked only
        ' when PTypeChk is above 1, so a form left at 1 skips these comparisons.
        If PrintkakuninChk5 <> 24 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk2 <> 75 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk6 <> 46 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk1 <> 31 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk9 <> 51 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk0 <> 69 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk7 <> 78 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk3 <> 91 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk8 <> 35 Then If PTypeChk > 1 Then Me.Close()
        If PrintkakuninChk4 <> 13 Then If PTypeChk > 1 Then Me.Close()

        'PrintPreviewDialogのツールバーのボタンです。
        Dim dialog As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
        If dialog IsNot Nothing Then
            dialog.Items("printToolStripButton").Enabled = False
        End If

        ' Button印刷 is only ever enabled in this handler, for the listed PTypeChk values or the
        ' combined condition below. Otherwise it keeps its designer state.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Button印刷.Enabled = True
        End If
        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then  '2013/3/6
            Button印刷.Enabled = True
        End If
        Dim dialog1 As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
        If dialog1 IsNot Nothing Then
            dialog1.Items("printToolStripButton").Enabled = False
        End If

        ErrChk = 2
        Dim Chk2 As Integer = 0
        ' Floors 1 to Kaidate are checked, so a one-storey building shows no warning. One message
        ' appears if any wall ratio in X or Y is under 0.5, or any column ratio is under 0.5 when
        ' Check枠組壁工法 is unticked. For example, TyokaKabeRituX(1) = 0.48 is enough.
        If Kaidate > 0 Then
            For I = 1 To Kaidate
                If TyokaKabeRituX(I) < 0.5 Then
                    Chk2 = 1
                End If
                If TyokaKabeRituY(I) < 0.5 Then
                    Chk2 = 1
                End If
                If maincad.Check枠組壁工法.Checked = False Then
                    If TyokaHasiraRitu(I) < 0.5 Then
                        Chk2 = 1
                    End If
                End If
            Next I
            If Chk2 = 1 Then
                MessageBox.Show("耐力壁または柱の直下率が、" & vbCr & vbCr & "０．５を下回っています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' This exit keeps the normal path from falling into P5 and ErrExit below.
        Exit Sub

' Entered only through the jump before P4. It zeroes all ten values, so only the branches that set
' them explicitly can satisfy the comparisons at the end.
P5:
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        GoTo P4

' ErrChk 1 means the failure came from enumerating printers, so the user is pointed to the system
' printer settings. Any other stage shows the general input-data message. The form closes in both
' cases.
ErrExit:
        If ErrChk = 1 Then

            MessageBox.Show("接続されているプリンター内容が、" & vbCr & "読み込みできません。" & vbCr & vbCr &
                            "Windowsのコントロールパネル「プリンター」で" & vbCr &
                            "設定内容を確認して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("入力内容が、読み込みできません。" & vbCr &
                        vbCr &
                        "作者に、このＤＡＴＡを送って下さい。" & vbCr &
            "内容を確認してみます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
        Me.Close()

    End Sub


End Class
