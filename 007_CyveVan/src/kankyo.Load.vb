' Fills the kankyo form from shared settings state when it loads, and it runs in one of two modes
' chosen by KankyoChk. With KankyoChk set, every tab of the settings dialog is filled from
' module-level variables, from the string array KankyoSettei and from the Kanamono, Kanamono1 and
' KanaITIRAN tables, and the .kkbn file association is checked. Otherwise the tab control is
' hidden and a read-only hardware quantity list is shown from KanaITIRAN rows 0 to 2. A few
' globals are also written during load (DfXJikumei, DfYJikumei, DfSinGenten, L1HasiraCHKDF,
' SubTutiKABEBairituChk, DefSeinoTaisinBaratukiChk and KankyoSettei(103)). KanSaisyoChk stays set
' while the controls are filled and is cleared only at the end of the settings branch.
Imports System.Drawing.Printing

Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    Private Sub kankyo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' ss012 holds the lower-cased command registered for .kkbn files, and it is compared
        ' against exeName and exePath further down.
        Dim ss012 As String = ""
        Dim cmdStr As String = ""
        Dim exePath As String
        Dim exeName As String = ""
        Dim i As Integer
        Dim tmpS As String
        KankyoFormChk = True   '値が変更されるとフォームを閉じる時に設定ファイルが更新されます

        KanSaisyoChk = True   '設定時に値が変更されてもフォームを閉じる時にファイル更新がされないようにする

        ' HyojiKaisu is reset to zero on every load, in both modes.
        HyojiKaisu = 0


        ' The form is placed at a fixed offset of 130 by 70 from the maincad form's top-left
        ' corner, so it opens over the main window.
        Me.Left = My.Forms.maincad.Left + 130
        Me.Top = My.Forms.maincad.Top + 70

        ' True gives the full settings dialog titled 環境設定. False gives the smaller 金物数量一覧 list
        ' handled in the Else branch below.
        If KankyoChk = True Then


            Me.Width = 580
            Me.Height = 450

            Me.Text = "　環境設定"
            GroupBox75.Visible = False

            ' KaberyoSaiKeisanChk is cleared and maincad's Timer2 is stopped for as long as the
            ' settings dialog is being shown.
            KaberyoSaiKeisanChk = False
            My.Forms.maincad.Timer2.Enabled = False

            TabControl1.Left = 0
            TabControl1.Top = 0
            '金物
            _tabPageManager = New TabPageManager(TabControl1)
            ' Asks the TabPageManager that wraps TabControl1 to hide the tab at index 9.
            _tabPageManager.ChangeTabPageVisible(9, False)
            '全ての画面共通

            Check室名リスト行間.Checked = GyokanChk

            ' Only widths 3 to 6 select a radio button. Any other value leaves the group at its
            ' designer state.
            If SitumeiHyoHaba = 3 Then
                Radio文字3.Checked = True
            ElseIf SitumeiHyoHaba = 4 Then
                Radio文字4.Checked = True
            ElseIf SitumeiHyoHaba = 5 Then
                Radio文字5.Checked = True
            ElseIf SitumeiHyoHaba = 6 Then
                Radio文字6.Checked = True
            End If

            ' Adds the integers 50 through 75 inclusive, 26 items in all. The loop adds 50 before
            ' its first test and stops once i reaches 76. The shown text is then set straight from
            ' KankyoSettei(90), not picked by index.
            i = 50
            Do
                Combo風圧.Items.Add(i)
                i = i + 1
            Loop Until i > 75
            Combo風圧.Text = KankyoSettei(90)

            '金物数量設定
            Text仕様１金物１.Text = Kanamono(0)
            Text仕様１金物２.Text = Kanamono(1)
            Text仕様１金物３.Text = Kanamono(2)
            Text仕様１金物４.Text = Kanamono(3)
            Text仕様１金物５.Text = Kanamono(4)
            Text仕様１金物６.Text = Kanamono(5)
            Text仕様１金物７.Text = Kanamono(6)
            Text仕様１金物８.Text = Kanamono(7)
            Text仕様１金物９.Text = Kanamono(8)
            Text仕様１金物１０.Text = Kanamono(9)
            Text仕様１金物１１.Text = Kanamono(10)

            Text仕様２金物１.Text = Kanamono1(0)
            Text仕様２金物２.Text = Kanamono1(1)
            Text仕様２金物３.Text = Kanamono1(2)
            Text仕様２金物４.Text = Kanamono1(3)
            Text仕様２金物５.Text = Kanamono1(4)
            Text仕様２金物６.Text = Kanamono1(5)
            Text仕様２金物７.Text = Kanamono1(6)
            Text仕様２金物８.Text = Kanamono1(7)
            Text仕様２金物９.Text = Kanamono1(8)
            Text仕様２金物１０.Text = Kanamono1(9)
            Text仕様２金物１１.Text = Kanamono1(10)

            Text仕様２金符1.Text = KanaITIRAN(3, 0)
            Text仕様２金符2.Text = KanaITIRAN(3, 1)
            Text仕様２金符3.Text = KanaITIRAN(3, 2)
            Text仕様２金符4.Text = KanaITIRAN(3, 3)
            Text仕様２金符5.Text = KanaITIRAN(3, 4)
            Text仕様２金符6.Text = KanaITIRAN(3, 5)
            Text仕様２金符7.Text = KanaITIRAN(3, 6)
            Text仕様２金符8.Text = KanaITIRAN(3, 7)
            Text仕様２金符9.Text = KanaITIRAN(3, 8)
            Text仕様２金符10.Text = KanaITIRAN(3, 9)
            Text仕様２金符11.Text = KanaITIRAN(3, 10)

            ' HaspChkHoho values 0, 1 and 2 select one of three radio buttons. Any other value
            ' selects none.
            If HaspChkHoho = 0 Then
                RadioＨＡＳＰ確認１.Checked = True
            ElseIf HaspChkHoho = 1 Then
                RadioＨＡＳＰ確認２.Checked = True
            ElseIf HaspChkHoho = 2 Then
                RadioＨＡＳＰ確認３.Checked = True
            End If

            CheckＨＡＳＰ起動同時終了.Checked = HaspDojiSyuryoChk

            Textグリッド寸法.Text = KankyoSettei(20)
            ' Values 0 to 3 of GridColor map in order to 淡, やや淡, やや濃 and 濃. Because these are
            ' separate Ifs, at most one of them can match.
            If GridColor = 0 Then
                Radioグリッド淡.Checked = True
            End If
            If GridColor = 1 Then
                Radioグリッドやや淡.Checked = True
            End If

            If GridColor = 2 Then
                Radioグリッドやや濃.Checked = True
            End If
            If GridColor = 3 Then
                Radioグリッド濃.Checked = True
            End If

            ' When the grid is off, the four colour radios are disabled and their back colour is
            ' reset to the system Control colour. The checked state of each radio is left as it
            ' is.
            If GRIDONCHK = True Then
                Checkグリッド表示.Checked = True
            Else
                Checkグリッド表示.Checked = False
                Radioグリッド淡.Enabled = False
                Radioグリッドやや淡.Enabled = False
                Radioグリッド濃.Enabled = False
                Radioグリッドやや濃.Enabled = False
                Radioグリッド淡.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radioグリッドやや淡.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radioグリッドやや濃.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radioグリッド濃.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If

            Check部屋中グリッド印刷.Checked = GRIDinsatuCHK
            Check視認性向上.Checked = GRIDColorUpCHK

            If YaneYukaJuryoChk = True Then
                Radio重み新基準.Checked = True
            Else
                Radio重み旧基準.Checked = True

            End If


            ' With 重付け採用 on, only the group box of the standard that is not selected is disabled:
            ' GroupBox28 when YaneYukaJuryoChk is False and GroupBox27 when it is True. With it
            ' off, both boxes and the standard radios are disabled.
            If OmomiChk = True Then           '重付け採用
                Check重付け採用.Checked = True
                If YaneYukaJuryoChk = False Then
                    GroupBox28.Enabled = False
                ElseIf YaneYukaJuryoChk = True Then
                    GroupBox27.Enabled = False
                End If
            Else
                Check重付け採用.Checked = False
                Label25.Enabled = False
                Label26.Enabled = False
                Label27.Enabled = False
                Label28.Enabled = False
                Radio重み旧基準.Enabled = False
                Radio重み新基準.Enabled = False

                Radio重み旧基準.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio重み新基準.BackColor = Color.FromKnownColor(KnownColor.Control)
                GroupBox27.Enabled = False
                GroupBox28.Enabled = False

            End If

            Text旧基準軽い屋根.Text = YaneYukaJuryo(1)
            Text旧基準重い屋根.Text = YaneYukaJuryo(2)
            Text旧基準一般床.Text = YaneYukaJuryo(3)

            ' Values of the new standard are shown with two decimals, so 1.5 appears as 1.50. The
            ' old-standard values just above are shown unformatted.
            Text新基準軽い屋根.Text = Format(YaneYukaJuryo(4), "0.00")
            Text新基準軽い階床.Text = Format(YaneYukaJuryo(5), "0.00")
            Text新基準重い屋根.Text = Format(YaneYukaJuryo(6), "0.00")
            Text新基準重い階床.Text = Format(YaneYukaJuryo(7), "0.00")
            If DefJisinTiikiChk = 1 Then
                Check静岡地震係数.Checked = True
            Else
                Check静岡地震係数.Checked = False
            End If
            Text静岡地震係数.Text = Format(DefJisinTiikiKeisu, "0.00")

            If DefJisinTiikiChk = 1 Then
                Text静岡地震係数.Enabled = True
            Else
                Text静岡地震係数.Enabled = False
            End If

            If DefTaisinBaratukiChk = 1 Then
                Check静岡性能ばらつき.Checked = True

            Else
                Check静岡性能ばらつき.Checked = False
            End If

            ' The dependent 性能ばらつき計算 box is cleared and disabled when its parent box is off. In
            ' that case the global DefSeinoTaisinBaratukiChk is also forced to 0, so the stored
            ' setting changes as well as the display.
            If Check静岡性能ばらつき.Checked = False Then
                Check静岡性能ばらつき計算.Checked = False
                Check静岡性能ばらつき計算.Enabled = False
                DefSeinoTaisinBaratukiChk = 0
            Else

                ' The stored calculation flag is shown only when the parent box is on.
                If DefSeinoTaisinBaratukiChk = 1 Then
                    Check静岡性能ばらつき計算.Checked = True
                Else
                    Check静岡性能ばらつき計算.Checked = False

                End If
            End If
            Text静岡性能ばらつき.Text = Format(DefTaisinSeinoBaratuki, "0.00")

            If DefTaisinBaratukiChk = 1 Then
                Text静岡性能ばらつき.Enabled = True
            Else
                Text静岡性能ばらつき.Enabled = False
            End If

            If NiigataHekiryoChk = 1 Then
                Check新潟県壁量採用.Checked = True
            Else
                Check新潟県壁量採用.Checked = False
            End If
            Text多雪最深積雪.Text = Format(SaisinSekisetu, "0.000")

            ' Val turns a blank or non-numeric entry into 0, which is shown as 0.0. An entry of
            ' "1" is shown as 1.0.
            Text第１種地盤係数.Text = Format(Val(KankyoSettei(292)), "0.0")
            Text第２種地盤係数.Text = Format(Val(KankyoSettei(293)), "0.0")
            Text第３種地盤係数.Text = Format(Val(KankyoSettei(294)), "0.0")




            ' KankyoSettei(291) is compared as text, so only "1", "2" or "3" select one of the
            ' three ground-type radios.
            If KankyoSettei(291) = "1" Then
                Radio第１種地盤.Checked = True
            ElseIf KankyoSettei(291) = "2" Then
                Radio第２種地盤.Checked = True
            ElseIf KankyoSettei(291) = "3" Then
                Radio第３種地盤.Checked = True
            End If
            ' The three Df values are parsed from KankyoSettei(300) to (302) into the globals
            ' before they are used. Loading this form therefore also refreshes those globals.
            DfXJikumei = Val(KankyoSettei(300))
            DfYJikumei = Val(KankyoSettei(301))
            DfSinGenten = Val(KankyoSettei(302))

            ' Values 0 to 6 of DfXJikumei select Radio通り芯Ｘ1 to Ｘ7 in order; for example, 3 selects
            ' Ｘ4. A value outside that range leaves the group unchanged.
            If DfXJikumei = 0 Then
                Radio通り芯Ｘ1.Checked = True
            End If

            If DfXJikumei = 1 Then
                Radio通り芯Ｘ2.Checked = True
            End If

            If DfXJikumei = 2 Then
                Radio通り芯Ｘ3.Checked = True
            End If

            If DfXJikumei = 3 Then
                Radio通り芯Ｘ4.Checked = True
            End If

            If DfXJikumei = 4 Then
                Radio通り芯Ｘ5.Checked = True
            End If

            If DfXJikumei = 5 Then
                Radio通り芯Ｘ6.Checked = True
            End If

            If DfXJikumei = 6 Then
                Radio通り芯Ｘ7.Checked = True
            End If

            ' DfYJikumei uses the same 0-to-6 mapping, onto Radio通り芯Ｙ1 to Ｙ7.
            If DfYJikumei = 0 Then
                Radio通り芯Ｙ1.Checked = True
            End If

            If DfYJikumei = 1 Then
                Radio通り芯Ｙ2.Checked = True
            End If

            If DfYJikumei = 2 Then
                Radio通り芯Ｙ3.Checked = True
            End If

            If DfYJikumei = 3 Then
                Radio通り芯Ｙ4.Checked = True
            End If

            If DfYJikumei = 4 Then
                Radio通り芯Ｙ5.Checked = True
            End If

            If DfYJikumei = 5 Then
                Radio通り芯Ｙ6.Checked = True
            End If

            If DfYJikumei = 6 Then
                Radio通り芯Ｙ7.Checked = True
            End If

            ' DfSinGenten values 0 to 3 map to 左下, 左上, 右上 and 右下 in that order.
            If DfSinGenten = 0 Then
                Radio原点左下.Checked = True
            End If

            If DfSinGenten = 1 Then
                Radio原点左上.Checked = True
            End If

            If DfSinGenten = 2 Then
                Radio原点右上.Checked = True
            End If

            If DfSinGenten = 3 Then
                Radio原点右下.Checked = True
            End If
            Check許容偏心距離表示.Checked = KyoyoHensinChk

            ' These numeric settings are assigned straight to Text through VB's implicit
            ' conversion, without any format string.
            Text斜め壁誤差.Text = NanameGosa
            Text吸着距離.Text = Gosa
            Text制震基点.Text = Ykiten
            Text制震高.Text = Ytaka
            Text制震幅.Text = Yhaba
            Text制震分割.Text = Ybunkatu
            Text作図誤差.Text = SakuzuGosa

            ' HyojunBairitu values 1 to 5 select Radio画面標準１ to ５.
            If HyojunBairitu = 1 Then
                Radio画面標準１.Checked = True
            End If
            If HyojunBairitu = 2 Then
                Radio画面標準２.Checked = True
            End If

            If HyojunBairitu = 3 Then
                Radio画面標準３.Checked = True
            End If

            If HyojunBairitu = 4 Then
                Radio画面標準４.Checked = True
            End If
            If HyojunBairitu = 5 Then
                Radio画面標準５.Checked = True
            End If

            Check矢印操作.Checked = IdoKakuninCHK

            Check自動保存.Checked = JidoHozonChk
            ' When auto-save is off, the interval box is emptied as well as disabled, so it never
            ' shows the stored JidoHozonTime. The value is shown again only when auto-save is on.
            If JidoHozonChk = True Then
                Label16.Enabled = True
                Label17.Enabled = True
                Text自動保存時間.Text = JidoHozonTime
                Text自動保存時間.Enabled = True
            Else
                Label16.Enabled = False
                Label17.Enabled = False
                Text自動保存時間.Text = ""
                Text自動保存時間.Enabled = False

            End If
            ' Copies the auto-save check state into JidoHozonHenChk after the box has been set
            ' from JidoHozonChk, so the two hold the same value once loading ends.
            JidoHozonHenChk = Check自動保存.Checked
            Check床重複.Checked = JuhukuUMUChk

            Text表示座標.Text = HyojiZahyo
            ' Only zoom factors 2 to 6 have radio buttons, and a factor of 1 or any other value
            ' selects none.
            If ZoomBaiRitu = 2 Then
                Radio拡大倍率２.Checked = True
            ElseIf ZoomBaiRitu = 3 Then
                Radio拡大倍率３.Checked = True
            ElseIf ZoomBaiRitu = 4 Then
                Radio拡大倍率４.Checked = True
            ElseIf ZoomBaiRitu = 5 Then
                Radio拡大倍率５.Checked = True
            ElseIf ZoomBaiRitu = 6 Then
                Radio拡大倍率６.Checked = True
            End If

            ' ScaleHyoji values 0 to 4 map to Radioスケール０ to ４.
            If ScaleHyoji = 0 Then
                Radioスケール０.Checked = True
            End If

            If ScaleHyoji = 1 Then
                Radioスケール１.Checked = True
            End If

            If ScaleHyoji = 2 Then
                Radioスケール２.Checked = True
            End If

            If ScaleHyoji = 3 Then
                Radioスケール３.Checked = True
            End If

            If ScaleHyoji = 4 Then
                Radioスケール４.Checked = True
            End If
            If NanameMojiHyojiChk = True Then
                Check斜め表示.Checked = True
            Else
                Check斜め表示.Checked = False
            End If

            If YkabeMojiHyojiChk = True Then
                CheckＹ方向表示.Checked = True
            Else
                CheckＹ方向表示.Checked = False
            End If


            If SubPaneiHyoji = True Then
                サブパネル表示Check.Checked = True
            Else
                サブパネル表示Check.Checked = False

            End If

            ' HyojiKakudairitu values 1 to 5 map to Radio表示1 to 5.
            If HyojiKakudairitu = 1 Then
                Radio表示1.Checked = True
            ElseIf HyojiKakudairitu = 2 Then
                Radio表示2.Checked = True
            ElseIf HyojiKakudairitu = 3 Then
                Radio表示3.Checked = True
            ElseIf HyojiKakudairitu = 4 Then
                Radio表示4.Checked = True
            ElseIf HyojiKakudairitu = 5 Then
                Radio表示5.Checked = True
            End If


            ' Each of the six DxfLineHaba entries, 0 to 5, drives one colour check box. Only the
            ' value 1 checks it, and 0 or any other value clears it.
            If DxfLineHaba(0) = 1 Then
                Check線幅青.Checked = True
            Else
                Check線幅青.Checked = False
            End If

            If DxfLineHaba(1) = 1 Then
                Check線幅緑.Checked = True
            Else
                Check線幅緑.Checked = False
            End If

            If DxfLineHaba(2) = 1 Then
                Check線幅水.Checked = True
            Else
                Check線幅水.Checked = False
            End If

            If DxfLineHaba(3) = 1 Then
                Check線幅赤.Checked = True
            Else
                Check線幅赤.Checked = False
            End If

            If DxfLineHaba(4) = 1 Then
                Check線幅紫.Checked = True
            Else
                Check線幅紫.Checked = False
            End If

            If DxfLineHaba(5) = 1 Then
                Check線幅黄.Checked = True
            Else
                Check線幅黄.Checked = False
            End If

            TextＤＸＦ柱幅.Text = DxfHasiraHaba
            TextＤＸＦ筋かい底辺.Text = DxfSankakuTeihen
            TextＤＸＦ筋かい高.Text = DxfSankakuTakasa

            ' DxfCADType 0 selects the general CAD radio and 1 selects the other one. Other values
            ' select neither.
            If DxfCADType = 0 Then
                RadioDXFＣＡＤ一般.Checked = True
            End If

            If DxfCADType = 1 Then
                RadioDXFＤＲＡＣＡＤ.Checked = True
            End If

            TextＤＸＦ文字制限.Text = DxfMojiSu
            ' FugoPrn1Chk, FugoPrn2Chk and SetugoDXFChk are integer flags, and only 1 counts as
            ' on.
            If FugoPrn1Chk = 1 Then
                Check金物符号前1.Checked = True
            Else
                Check金物符号前1.Checked = False
            End If

            If FugoPrn2Chk = 1 Then
                Check金物符号前2.Checked = True
            Else
                Check金物符号前2.Checked = False
            End If

            If SetugoDXFChk = 1 Then
                CheckＤＸＦい出力無.Checked = True
            Else
                CheckＤＸＦい出力無.Checked = False
            End If

            Checkプリンター設定.Checked = PrinetSetteiChk
            CheckＢａｌ印刷方法.Checked = BalPriChk
            Check壁厚太く.Checked = KabeHotomeChk
            Check壁色黒.Checked = KabeIroChk
            ' The date-format radios keep their value but are disabled and greyed whenever date
            ' printing (DATEinsatuCHK) is not 1.
            If DATEinsatu = 0 Then
                Radio日時印刷.Checked = True
            ElseIf DATEinsatu = 1 Then
                Radio日付印刷.Checked = True
            End If

            If DATEinsatuCHK = 1 Then
                Check日時印刷.Checked = True
            Else
                Check日時印刷.Checked = False
                Radio日時印刷.Enabled = False
                Radio日付印刷.Enabled = False
                Radio日時印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio日付印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If

            ' HozonHenkoChk2 takes precedence. When it is set, Check保存方法変更 is forced off and
            ' disabled whatever HozonHenkoChk holds.
            If HozonHenkoChk2 = True Then
                Check保存方式変更.Checked = True
                Check保存方法変更.Enabled = False
                Check保存方法変更.Checked = False
                Label23.Enabled = False
            Else
                Check保存方式変更.Checked = False
                If HozonHenkoChk = True Then
                    Check保存方法変更.Checked = True
                    Label23.Enabled = True
                Else
                    Check保存方法変更.Checked = False
                    Label23.Enabled = False
                End If
            End If


            ' The exact font name ＭＳ ゴシック selects the gothic radio. Every other value, blank
            ' included, falls to the 明朝 radio.
            If InsatuFont = "ＭＳ ゴシック" Then
                RadioＭＳゴシック.Checked = True
            Else
                RadioＭＳ明朝.Checked = True
            End If


            ' KanaKanriCHK picks between specification 1 and 2 here. In the quantity-list branch
            ' the same flag chooses between Kanamono and Kanamono1.
            If KanaKanriCHK = True Then
                Radio仕様１.Checked = True
            Else
                Radio仕様２.Checked = True
            End If

            ' KankyoSettei entries hold booleans as text and are compared with "True", so a blank
            ' entry reads as False. This branch also writes the result back to the global
            ' SubTutiKABEBairituChk.
            If KankyoSettei(281) = "True" Then
                SubTutiKABEBairituChk = True
            Else
                SubTutiKABEBairituChk = False
            End If
            Check土塗壁倍率.Checked = SubTutiKABEBairituChk

            If KankyoSettei(100) = "True" Then
                Check９００未満連続壁.Checked = True
            Else
                Check９００未満連続壁.Checked = False
            End If


            If KabeNyuryokujiSiyouChk = True Then
                Check壁仕様表示.Checked = True
            Else
                Check壁仕様表示.Checked = False
            End If

            If 壁100誤差通知Chk = True Then
                Check壁100誤差通知.Checked = True
            Else
                Check壁100誤差通知.Checked = False
            End If

            If KankyoSettei(282) = "True" Then
                Check土木摺切替.Checked = True
            Else
                Check土木摺切替.Checked = False
            End If

            If KankyoSettei(287) = "True" Then
                Check鉄筋9φ切替.Checked = True
            Else
                Check鉄筋9φ切替.Checked = False
            End If
            Check特殊壁Ｎ値計算.Checked = TokusyuKabeNkeisanChk
            Check特殊壁偏心率計算.Checked = TokusyuKabeHkeisanChk
            Check特殊壁充足率計算.Checked = TokusyuKabeJkeisanChk

            ' The three N-value labels are enabled or disabled together with the N値計算条件 check box.
            If NSUJIKAICHK = True Then
                CheckＮ値計算条件.Checked = True
                Label45.Enabled = True
                Label46.Enabled = True
                Label47.Enabled = True
            Else
                CheckＮ値計算条件.Checked = False
                Label45.Enabled = False
                Label46.Enabled = False
                Label47.Enabled = False
            End If

            ' KabeNyoryokuNO values 8 to 17 map in order to the ten radios Radio壁05 to Radio壁50;
            ' for example, 12 selects Radio壁25. Values outside 8 to 17 select none.
            If KabeNyoryokuNO = 8 Then
                Radio壁05.Checked = True
            End If
            If KabeNyoryokuNO = 9 Then
                Radio壁10.Checked = True
            End If
            If KabeNyoryokuNO = 10 Then
                Radio壁15.Checked = True
            End If
            If KabeNyoryokuNO = 11 Then
                Radio壁20.Checked = True
            End If
            If KabeNyoryokuNO = 12 Then
                Radio壁25.Checked = True
            End If
            If KabeNyoryokuNO = 13 Then
                Radio壁30.Checked = True
            End If
            If KabeNyoryokuNO = 14 Then
                Radio壁35.Checked = True
            End If
            If KabeNyoryokuNO = 15 Then
                Radio壁40.Checked = True
            End If
            If KabeNyoryokuNO = 16 Then
                Radio壁45.Checked = True
            End If
            If KabeNyoryokuNO = 17 Then
                Radio壁50.Checked = True
            End If


            ' L1HasiraCHKDF is taken from KankyoSettei(280) into the global and then picks between
            ' the two N-value calculation radios, with False meaning option 2.
            If KankyoSettei(280) = "True" Then
                L1HasiraCHKDF = True
            Else
                L1HasiraCHKDF = False

            End If

            If L1HasiraCHKDF = True Then
                RadioＮ値計算１.Checked = True
            Else
                RadioＮ値計算２.Checked = True
            End If

            Checkフォームタイトル.Checked = FormNameChk


            ' Lists the name of every printer installed on the machine. The combo text is then set
            ' to Pinsatu, which is shown even when that printer is not in the list.
            For Each tmpS In PrinterSettings.InstalledPrinters

                Comboプリンター.Items.Add(tmpS)

            Next


            Comboプリンター.Text = Pinsatu
            ' Val parses the text to a Double before the exact comparison, so "0.90" and "0.9"
            ' both select Radio性能地域係数09. A value such as 1.1 matches no branch.
            If Val(KankyoSettei(350)) = 1.0 Then
                Radio性能地域係数10.Checked = True
            ElseIf Val(KankyoSettei(350)) = 0.9 Then
                Radio性能地域係数09.Checked = True
            ElseIf Val(KankyoSettei(350)) = 0.8 Then
                Radio性能地域係数08.Checked = True
            ElseIf Val(KankyoSettei(350)) = 0.7 Then
                Radio性能地域係数07.Checked = True
            ElseIf Val(KankyoSettei(350)) = 1.2 Then
                Radio性能地域係数12.Checked = True
            End If


            ' Only the values 1.0, 1.5 and 2.0 select a snow radio.
            If Val(KankyoSettei(352)) = 1.0 Then
                Radio性能積雪10.Checked = True
            ElseIf Val(KankyoSettei(352)) = 1.5 Then
                Radio性能積雪15.Checked = True
            ElseIf Val(KankyoSettei(352)) = 2.0 Then
                Radio性能積雪20.Checked = True
            End If

            ' Choosing the general snow area (value 1) also disables GroupBox47. It is not
            ' re-enabled here for value 2, so that case keeps the designer state.
            If Val(KankyoSettei(351)) = 1.0 Then
                Radio性能積雪一般.Checked = True
                GroupBox47.Enabled = False
            ElseIf Val(KankyoSettei(351)) = 2.0 Then
                Radio性能積雪多雪.Checked = True
            End If
            ' HiutiMensekiChk values 1 to 3 each select one radio.
            If HiutiMensekiChk = 1 Then
                Radio火打面積1.Checked = True
            End If

            If HiutiMensekiChk = 2 Then
                Radio火打面積2.Checked = True
            End If

            If HiutiMensekiChk = 3 Then
                Radio火打面積3.Checked = True
            End If
            ' Wind speeds from 30 to 46 in steps of 2 each have a radio. Any value in between,
            ' such as 31, selects none.
            If Val(KankyoSettei(353)) = 30.0 Then
                Radio性能風速30.Checked = True
            ElseIf Val(KankyoSettei(353)) = 32.0 Then
                Radio性能風速32.Checked = True
            ElseIf Val(KankyoSettei(353)) = 34.0 Then
                Radio性能風速34.Checked = True
            ElseIf Val(KankyoSettei(353)) = 36.0 Then
                Radio性能風速36.Checked = True
            ElseIf Val(KankyoSettei(353)) = 38.0 Then
                Radio性能風速38.Checked = True
            ElseIf Val(KankyoSettei(353)) = 40.0 Then
                Radio性能風速40.Checked = True

            ElseIf Val(KankyoSettei(353)) = 42.0 Then
                Radio性能風速42.Checked = True
            ElseIf Val(KankyoSettei(353)) = 44.0 Then
                Radio性能風速44.Checked = True
            ElseIf Val(KankyoSettei(353)) = 46.0 Then
                Radio性能風速46.Checked = True

            End If


            '実際の値を表示する

            Text階高平家.Text = Val(KankyoSettei(310))
            ' These heights are shown through Val, so a stored "2800mm" appears as 2800 and a
            ' blank entry appears as 0. The material names (330, 332, 334, 336, 338) are shown
            ' raw.
            Text階高１階.Text = Val(KankyoSettei(311))
            Text階高２階.Text = Val(KankyoSettei(312))
            Text横架平家.Text = Val(KankyoSettei(315))
            Text横架１階.Text = Val(KankyoSettei(316))
            Text横架２階.Text = Val(KankyoSettei(317))
            Text天井平家.Text = Val(KankyoSettei(320))
            Text天井１階.Text = Val(KankyoSettei(321))
            Text天井２階.Text = Val(KankyoSettei(322))
            Text掃出高.Text = Val(KankyoSettei(323))
            Text腰窓大.Text = Val(KankyoSettei(324))
            Text腰窓中.Text = Val(KankyoSettei(325))
            Text小窓高.Text = Val(KankyoSettei(326))
            Text準１材質.Text = KankyoSettei(330)
            Text準１倍率.Text = Val(KankyoSettei(331))
            Label準２材質.Text = KankyoSettei(332)
            Text準２倍率.Text = Val(KankyoSettei(333))
            Text準３材質.Text = KankyoSettei(334)
            Text準３倍率.Text = Val(KankyoSettei(335))
            Text準４材質.Text = KankyoSettei(336)
            Text準４倍率.Text = Val(KankyoSettei(337))
            Text準５材質.Text = KankyoSettei(338)
            Text準５倍率.Text = Val(KankyoSettei(339))

            ' KankyoSettei(340) packs two choices: its first character picks 1 or 2 and its last
            ' character picks 3, 4 or 5. For example, "14" selects Radio準６１ and Radio準６４, while a
            ' one-character "1" selects Radio準６１ and nothing from the second group.
            If Strings.Left(KankyoSettei(340), 1) = "1" Then
                Radio準６１.Checked = True
            ElseIf Strings.Left(KankyoSettei(340), 1) = "2" Then
                Radio準６２.Checked = True
            End If
            If Strings.Right(KankyoSettei(340), 1) = "3" Then
                Radio準６３.Checked = True
            ElseIf Strings.Right(KankyoSettei(340), 1) = "4" Then
                Radio準６４.Checked = True
            ElseIf Strings.Right(KankyoSettei(340), 1) = "5" Then
                Radio準６５.Checked = True
            End If

            ' Every time the settings dialog opens, KankyoSettei(103) is forced to "False" and
            ' floor-ratio option 1 is selected, whatever was stored before.
            KankyoSettei(103) = "False"
            Radio性能床倍率1.Checked = True
            ' When PTypeChk is 1, the file-association group and both of its buttons are disabled
            ' and no association lookup is done.
            If PTypeChk = 1 Then
                GroupBox22.Enabled = False
                Button関連付設定.Enabled = False
                Button関連付解除.Enabled = False
            Else


                ' Looks up the command registered for the "open" verb of a .kkbn file. Both the
                ' command and this executable's path are lower-cased, so the substring tests below
                ' ignore case.
                cmdStr = FindAssociatedCommand("Test.kkbn", "open")
                ss012 = cmdStr.ToLower()
                cmdStr = Application.ExecutablePath
                exeName = cmdStr.ToLower()
                exePath = cmdStr.ToLower
                ' Strips one leading folder per pass by cutting at the first backslash, and stops
                ' once none remain. For example, "c:\app\bin\x.exe" becomes "x.exe" on the third
                ' pass.
                For i = 0 To 10
                    If InStr(exeName, "\") > 0 Then
                        exeName = Mid(exeName, InStr(exeName, "\") + 1)
                    Else
                        Exit For
                    End If
                Next i

                ' An empty command means there is no association, so only 関連付設定 stays usable. Any
                ' existing association disables 関連付設定.
                If ss012 = "" Then
                    Button関連付解除.Enabled = False
                Else
                    Button関連付設定.Enabled = False
                    ' If the command names this executable but not its current full path, the
                    ' program was registered from another location and the user is told to release
                    ' and register it again. If it does not name this executable at all, another
                    ' program owns the association and release is disabled too.
                    If InStr(ss012, exeName) > 0 Then
                        If InStr(ss012, exePath) <= 0 Then
                            MessageBox.Show("関連付けした時の起動場所と違っていますので、" & Chr(13) & "エクスプローラ等でファイルをダブルクリックしても、" & Chr(13) &
                                            "起動できません。" & Chr(13) & Chr(13) &
                                            "一度、関連付けを解除して、「壁Check5」を" & Chr(13) &
                                            "一旦終了し、再度起動後、設定して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    Else
                        MessageBox.Show("既に他のソフトに関連付けされています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Button関連付解除.Enabled = False
                    End If
                End If

            End If

            ' Cleared only after every control in the settings branch has been filled, so all of
            ' the assignments above run with KanSaisyoChk set. The quantity-list branch never
            ' clears it.
            KanSaisyoChk = False

        Else


            ' The list view uses a shorter form (292 high instead of 450), hides the tab control
            ' and the 設定 and キャンセル buttons, and moves GroupBox75 to the top-left.
            Me.Width = 580
            Me.Height = 292

            Me.Text = "　金物数量一覧"
            GroupBox75.Left = 7
            GroupBox75.Top = 0
            GroupBox75.Visible = True


            TabControl1.Visible = False
            Button設定.Visible = False
            Buttonキャンセル.Visible = False

            ' Row 0 of KanaITIRAN supplies the eleven symbols, rows 1 and 2 supply the per-floor
            ' values, and the hardware names come from Kanamono or Kanamono1 according to
            ' KanaKanriCHK.
            Label符号1.Text = KanaITIRAN(0, 0)
            Label符号2.Text = KanaITIRAN(0, 1)
            Label符号3.Text = KanaITIRAN(0, 2)
            Label符号4.Text = KanaITIRAN(0, 3)
            Label符号5.Text = KanaITIRAN(0, 4)
            Label符号6.Text = KanaITIRAN(0, 5)
            Label符号7.Text = KanaITIRAN(0, 6)
            Label符号8.Text = KanaITIRAN(0, 7)
            Label符号9.Text = KanaITIRAN(0, 8)
            Label符号10.Text = KanaITIRAN(0, 9)
            Label符号11.Text = KanaITIRAN(0, 10)
            If KanaKanriCHK = True Then
                Label金物1.Text = Kanamono(0)
                Label金物2.Text = Kanamono(1)
                Label金物3.Text = Kanamono(2)
                Label金物4.Text = Kanamono(3)
                Label金物5.Text = Kanamono(4)
                Label金物6.Text = Kanamono(5)
                Label金物7.Text = Kanamono(6)
                Label金物8.Text = Kanamono(7)
                Label金物9.Text = Kanamono(8)
                Label金物10.Text = Kanamono(9)
                Label金物11.Text = Kanamono(10)
            Else
                Label金物1.Text = Kanamono1(0)
                Label金物2.Text = Kanamono1(1)
                Label金物3.Text = Kanamono1(2)
                Label金物4.Text = Kanamono1(3)
                Label金物5.Text = Kanamono1(4)
                Label金物6.Text = Kanamono1(5)
                Label金物7.Text = Kanamono1(6)
                Label金物8.Text = Kanamono1(7)
                Label金物9.Text = Kanamono1(8)
                Label金物10.Text = Kanamono1(9)
                Label金物11.Text = Kanamono1(10)

            End If


            '１階
            Label１階1.Text = KanaITIRAN(1, 0)
            Label１階2.Text = KanaITIRAN(1, 1)
            Label１階3.Text = KanaITIRAN(1, 2)
            Label１階4.Text = KanaITIRAN(1, 3)
            Label１階5.Text = KanaITIRAN(1, 4)
            Label１階6.Text = KanaITIRAN(1, 5)
            Label１階7.Text = KanaITIRAN(1, 6)
            Label１階8.Text = KanaITIRAN(1, 7)
            Label１階9.Text = KanaITIRAN(1, 8)
            Label１階10.Text = KanaITIRAN(1, 9)
            Label１階11.Text = KanaITIRAN(1, 10)


            '２階
            Label２階1.Text = KanaITIRAN(2, 0)
            Label２階2.Text = KanaITIRAN(2, 1)
            Label２階3.Text = KanaITIRAN(2, 2)
            Label２階4.Text = KanaITIRAN(2, 3)
            Label２階5.Text = KanaITIRAN(2, 4)
            Label２階6.Text = KanaITIRAN(2, 5)
            Label２階7.Text = KanaITIRAN(2, 6)
            Label２階8.Text = KanaITIRAN(2, 7)
            Label２階9.Text = KanaITIRAN(2, 8)
            Label２階10.Text = KanaITIRAN(2, 9)
            Label２階11.Text = KanaITIRAN(2, 10)

        End If

    End Sub
End Class
