Imports System.Math

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    '****************************************************************
    '*　　　　　　     　　ＬＯＡＤ処理　　　　　　　　　　    　 *
    '****************************************************************
    Private Sub zokuseihensyu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Loop counter used only to clear the eight KaitenKeisan columns below.
        Dim n As Integer

        ' BACK holds a whole packed field from CadData in the floor-zone mode, so it can be tested
        ' for "0", empty or a ◇ separator. Back1 is a second copy that is cut down one ◇-separated
        ' field at a time while the text boxes are filled.
        Dim BACK As String = ""
        Dim Back1 As String = ""


        ZokuseiHensyuFormChk = True

        ' TopMost keeps this dialog in front of the other windows of the application, maincad
        ' included, for as long as it is open.
        TopMost = True
        ' From here to the end of the handler, any runtime error skips only the failing statement
        ' and execution continues with the next one. A bad array index, a missing field or a
        ' malformed CadData string therefore leaves one control untouched instead of aborting the
        ' whole load. Several parsing steps further down rely on this behaviour when a packed
        ' field has fewer parts than expected.
        On Error Resume Next
        SyuryoChk = True
        ' Stops maincad's Timer2 so its Tick handler cannot run during the load. Nothing in this
        ' method switches it back on, so any restart has to happen when the dialog closes.
        maincad.Timer2.Enabled = False
        'データの読込み
        Group筋かい.Visible = False
        ' These groups and Panel1 start hidden on every load. Each mode below shows only the
        ' groups it needs, so a group that a branch does not mention stays hidden in that mode.
        Panel1.Visible = False
        Group床属性.Visible = False
        Group通芯名.Visible = False
        Group接合金物.Visible = False
        '仮登録ライン配置の消去
        For n = 0 To 7
            ' Rows 0 and 1 of KaitenKeisan, columns 0 to 7, are zeroed so that values from an
            ' earlier use of the dialog are not reused.
            KaitenKeisan(0, n) = 0 '仮登録ライン
            KaitenKeisan(1, n) = 0
        Next n
        ' The rotation angle, the axis name and the source label start empty. The numeric-entry
        ' branches refill the angle from HooiKaiten later.
        Text回転角度.Text = ""
        Text任意軸名.Text = ""
        Text斜め軸増減.Text = "0.0"
        Label通り芯元.Text = ""
        ' Dfkijunten keeps Kijunten exactly as it was on entry. Several branches below may force
        ' Kijunten into a pair that fits the line's direction, and the numeric-entry paths restore
        ' the user's earlier choice from this saved copy, not from the forced value.
        Dfkijunten = Kijunten

        ' Default list width. The wall mode widens ListBox8 to 342 so that it fills the dialog.
        ListBox8.Width = 200

        ' CheckBox1 mirrors SutiNyurokuData(20): only the value 1 checks it, and any other value
        ' clears it. The rotation labels and the angle box are then enabled to match, so an angle
        ' can be typed only while the box is checked.
        If SutiNyurokuData(20) = 1 Then CheckBox1.Checked = True Else CheckBox1.Checked = False
        If CheckBox1.Checked = False Then
            Label12.Enabled = False
            Label13.Enabled = False
            Text回転角度.Enabled = False
        Else
            Label12.Enabled = True
            Label13.Enabled = True
            Text回転角度.Enabled = True
        End If
        '計算ポイント取消
        SutiNyurokuData(17) = 0
        ' Indices 17 to 19 of SutiNyurokuData, the four X/Y points in SutiNyurokuZahyo and
        ' SujikaiSyurui3 are all reset together. As a result, no calculation point picked in an
        ' earlier session is carried into this one.
        SutiNyurokuData(18) = 0
        SutiNyurokuData(19) = 0
        SutiNyurokuZahyo(0, 0) = 0
        SutiNyurokuZahyo(0, 1) = 0
        SutiNyurokuZahyo(1, 0) = 0
        SutiNyurokuZahyo(1, 1) = 0
        SutiNyurokuZahyo(2, 0) = 0
        SutiNyurokuZahyo(2, 1) = 0
        SutiNyurokuZahyo(3, 0) = 0
        SutiNyurokuZahyo(3, 1) = 0
        SujikaiSyurui3 = 0
        ' 消去
        Group基準点.Left = 6
        ' Default layout grid for the common groups: two columns at Left 6 and 136, and rows at
        ' Top 6, 97 and 188. Branches reposition only the groups they move, so these positions
        ' hold for everything else.
        Group基準点.Top = 6
        Group大きさ.Left = 136
        Group大きさ.Top = 6
        Group壁倍率.Left = 6
        Group壁倍率.Top = 97
        Group基準座標.Left = 136
        Group基準座標.Top = 97 '水平構面
        Group壁仕様.Left = 136
        Group壁仕様.Top = 188   '基礎

        ZokuseiHensyuFormChk = True

        '混合構造配置変更のためのタイマー  以下追加
        Timer1.Enabled = True
        ' Timer1 is switched on with a 500 ms interval first, then switched off for WorkStyle 35,
        ' for WorkStyle 112 and when ZokuseiHensyuChk is 1. The order matters: enabling the timer
        ' after these tests would override them.
        Timer1.Interval = 500
        If WorkStyle = 35 Then Timer1.Enabled = False '軸組モードの時
        If WorkStyle = 112 Then Timer1.Enabled = False '火打属性置換の時は停止
        If ZokuseiHensyuChk = 1 Then Timer1.Enabled = False '火打属性置換の時は停止


        ' All coordinate, length, offset and step boxes start at "0.0". A box that a branch does
        ' not fill therefore still shows a number in the same one-decimal format as the filled
        ' ones.
        TextＸ方向長.Text = "0.0"
        TextＹ方向長.Text = "0.0"
        TextＸ座標基準.Text = "0.0"
        TextＹ座標基準.Text = "0.0"
        Text斜め軸長.Text = "0.0"
        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
        Text斜め軸増減.Text = "0.0"
        '面倍率用　準耐力壁
        If MenZaiSeino(0, 0) = "" Then
            ' Each of the five panel buttons RadioButton準壁1 to 5 takes its tooltip from column 0
            ' of the matching MenZaiSeino row (rows 0 to 4). An empty entry gives an empty tooltip
            ' and disables the button, so that panel cannot be picked in any mode.
            ToolTip1.SetToolTip(RadioButton準壁1, "")
            RadioButton準壁1.Enabled = False
        Else
            ToolTip1.SetToolTip(RadioButton準壁1, MenZaiSeino(0, 0))
        End If
        If MenZaiSeino(1, 0) = "" Then
            ToolTip1.SetToolTip(RadioButton準壁2, "")
            RadioButton準壁2.Enabled = False
        Else
            ToolTip1.SetToolTip(RadioButton準壁2, MenZaiSeino(1, 0))
        End If
        If MenZaiSeino(2, 0) = "" Then
            ToolTip1.SetToolTip(RadioButton準壁3, "")
            RadioButton準壁3.Enabled = False
        Else
            ToolTip1.SetToolTip(RadioButton準壁3, MenZaiSeino(2, 0))
        End If
        If MenZaiSeino(3, 0) = "" Then
            ToolTip1.SetToolTip(RadioButton準壁4, "")
            RadioButton準壁4.Enabled = False
        Else
            ToolTip1.SetToolTip(RadioButton準壁4, MenZaiSeino(3, 0))
        End If
        If MenZaiSeino(4, 0) = "" Then
            ToolTip1.SetToolTip(RadioButton準壁5, "")
            RadioButton準壁5.Enabled = False
        Else
            ToolTip1.SetToolTip(RadioButton準壁5, MenZaiSeino(4, 0))
        End If
        ' RadioButton準壁6 stands for a pair of panels. The two-digit code in MenZaiSeino(5, 0)
        ' names the first and second panel, so "24" shows ①+④. Any code outside 13, 14, 15, 23, 24
        ' and 25 sets no tooltip. Unlike the five buttons above, this one is never disabled here.
        If MenZaiSeino(5, 0) = "13" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "①+③")
        ElseIf MenZaiSeino(5, 0) = "14" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "①+④")
        ElseIf MenZaiSeino(5, 0) = "15" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "①+⑤")
        ElseIf MenZaiSeino(5, 0) = "23" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "②+③")
        ElseIf MenZaiSeino(5, 0) = "24" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "②+④")
        ElseIf MenZaiSeino(5, 0) = "25" Then
            ToolTip1.SetToolTip(RadioButton準壁6, "②+⑤")
        End If


        ' Mode switch on WorkSentakuSyile. The values handled are 1, 0, 2 (only together with
        ' WorkStyle 6), 3, 4, 6, 8, 9, 10, 11, 12 and 13. Any other value, or 2 with a different
        ' WorkStyle, leaves the dialog with only the common setup above, at its designer size and
        ' position.
        If WorkSentakuSyile = 1 Then  '壁量計算or編集' 
            '座標取得シートから場所設定
            If KoFormSettei(1, 0) = 0 Then
                ' Placement rule repeated in every mode, each with its own KoFormSettei row (row 1
                ' here). A stored zero means no saved position, so the dialog opens 30 pixels
                ' right of and below maincad; a nonzero value is reused as the saved Left or Top.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(1, 0)
            End If
            If KoFormSettei(1, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(1, 1)
            End If

            '特殊壁プルダウンメニュー
            TokuYosso_read()

            ' TextBox1 and Label1 start hidden. They are shown again only for a row with field 10
            ' equal to 30 and field 15 equal to 0, where TextBox1 shows that row's factor from
            ' field 9 with two decimals.
            TextBox1.Text = ""
            TextBox1.Visible = False
            Label1.Visible = False

            If WorkStyle = 112 Then  '火打属性への置き換え
                ' Compact 362 by 285 layout for WorkStyle 112. Group壁倍率, Group筋かい and Group壁仕様
                ' share the top rows, and the buttons stack in the right column.
                Width = 362 : Height = 285

                ' Bounds check after the size is final. If the right edge passes HyojiGamenW, the
                ' bottom passes HyojiGamenH, or the saved corner is negative, the saved row is
                ' zeroed and the dialog goes back next to maincad. Example: Left 1000 plus Width
                ' 362 is 1362, so any HyojiGamenW below 1362 triggers the reset.
                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(1, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(1, 1) = 0 : Top = maincad.Top + 30
                End If

                Button設定.Left = 136 : Button設定.Top = 115   '基礎
                Button終了.Left = 136 : Button終了.Top = 142  '基礎
                Group壁倍率.Visible = True     '
                Group壁倍率.Left = 6 : Group壁倍率.Top = 6
                ListBox8.Visible = True
                ' ListBox8 is placed 8 pixels below Group壁倍率, computed from that group's Top and
                ' Height. Resizing the group in the designer therefore moves the list with it.
                ListBox8.Left = 6 : ListBox8.Top = Group壁倍率.Top + Group壁倍率.Height + 8
                ListBox8.Width = 342
                Check仕様読込.Visible = True
                Check仕様読込.Left = 239 : Check仕様読込.Top = 115
                Group筋かい.Left = 136 : Group筋かい.Top = 6
                Group壁仕様.Left = 136 : Group壁仕様.Top = 6  '基礎
                ' A row whose field 10 is 30 is shown through the special-wall buttons. The
                ' numeric value of field 15 then decides the case: 0 checks RadioButton特殊壁 and
                ' shows the factor box, and anything above 0 checks one of the lettered buttons.
                If CadData(WWorkLine, 10) = 30 Then
                    If Val(CadData(WWorkLine, 15)) = 0 Then
                        RadioButton特殊壁.Checked = True
                        TextBox1.Visible = True
                        TextBox1.Text = Format(CadData(WWorkLine, 9), "0.00")
                        Label1.Visible = True
                        ' Field 11 selects the brace button: 0 checks Radio筋かい無; 1 or 2
                        ' Radio筋かい30; 3 Radio筋かい302; 4 or 5 Radio筋かい45; 6 Radio筋かい452; 7 or 8
                        ' Radio筋かい90; 9 Radio筋かい902. Any other value leaves the brace buttons as
                        ' they were.
                        If CadData(WWorkLine, 11) = 0 Then
                            Radio筋かい無.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 2 Then
                            Radio筋かい30.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 3 Then
                            Radio筋かい302.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 4 Or CadData(WWorkLine, 11) = 5 Then
                            Radio筋かい45.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 6 Then
                            Radio筋かい452.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 7 Or CadData(WWorkLine, 11) = 8 Then
                            Radio筋かい90.Checked = True

                        ElseIf CadData(WWorkLine, 11) = 9 Then
                            Radio筋かい902.Checked = True
                        End If
                        Group筋かい方向.Visible = True
                        ' Whenever Group筋かい方向 is shown in this layout, Radio筋かい変更無 is preselected.
                        Radio筋かい変更無.Checked = True
                    ElseIf Val(CadData(WWorkLine, 15)) > 0 Then  '特殊壁
                        ' Field 15 plus 10 selects RadioButton特殊A to 特殊T. A value of 1 gives 11
                        ' and checks 特殊A, 3 gives 13 and checks 特殊C, and 20 gives 30 and checks
                        ' 特殊T. Values above 20, or with a fractional part, check none of them.
                        If CadData(WWorkLine, 15) + 10 = 11 Then RadioButton特殊A.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 12 Then RadioButton特殊B.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 13 Then RadioButton特殊C.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 14 Then RadioButton特殊D.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 15 Then RadioButton特殊E.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 16 Then RadioButton特殊F.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 17 Then RadioButton特殊G.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 18 Then RadioButton特殊H.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 19 Then RadioButton特殊I.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 20 Then RadioButton特殊J.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 21 Then RadioButton特殊K.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 22 Then RadioButton特殊L.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 23 Then RadioButton特殊M.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 24 Then RadioButton特殊N.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 25 Then RadioButton特殊O.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 26 Then RadioButton特殊P.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 27 Then RadioButton特殊Q.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 28 Then RadioButton特殊R.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 29 Then RadioButton特殊S.Checked = True
                        If CadData(WWorkLine, 15) + 10 = 30 Then RadioButton特殊T.Checked = True

                        TextBox1.Text = "" : TextBox1.Visible = False : Label1.Visible = False
                        '特殊壁の筋かいの情報をコントロールへ渡す処理追加
                        If CadData(WWorkLine, 11) = 0 Then
                            Radio筋かい無.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 2 Then
                            Radio筋かい30.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 3 Then
                            Radio筋かい302.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 4 Or CadData(WWorkLine, 11) = 5 Then
                            Radio筋かい45.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 6 Then
                            Radio筋かい452.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 7 Or CadData(WWorkLine, 11) = 8 Then
                            Radio筋かい90.Checked = True
                        ElseIf CadData(WWorkLine, 11) = 9 Then
                            Radio筋かい902.Checked = True
                        End If
                        Group筋かい方向.Visible = True
                        Radio筋かい変更無.Checked = True
                    End If

                Else
                    ' All ten factor buttons are cleared first. A factor that does not land on one
                    ' of them then leaves no button checked, instead of keeping a choice from the
                    ' designer or an earlier state.
                    RadioButton壁05.Checked = False : RadioButton壁10.Checked = False
                    RadioButton壁15.Checked = False : RadioButton壁20.Checked = False
                    RadioButton壁25.Checked = False : RadioButton壁30.Checked = False
                    RadioButton壁35.Checked = False : RadioButton壁40.Checked = False
                    RadioButton壁45.Checked = False : RadioButton壁50.Checked = False
                    ' Field 9 times 2 minus 1 turns the wall factor into a button index. 0.5 gives
                    ' 0 and checks 壁05, 2.5 gives 4 and checks 壁25, and 5.0 gives 9 and checks
                    ' 壁50. A factor such as 1.2 gives 1.4 and matches nothing.
                    If CadData(WWorkLine, 9) * 2 - 1 = 0 Then RadioButton壁05.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 1 Then RadioButton壁10.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 2 Then RadioButton壁15.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 3 Then RadioButton壁20.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 4 Then RadioButton壁25.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 5 Then RadioButton壁30.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 6 Then RadioButton壁35.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 7 Then RadioButton壁40.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 8 Then RadioButton壁45.Checked = True
                    If CadData(WWorkLine, 9) * 2 - 1 = 9 Then RadioButton壁50.Checked = True
                    TextBox1.Text = "" : TextBox1.Visible = False : Label1.Visible = False
                    Group筋かい方向.Visible = True
                    Radio筋かい変更無.Checked = True
                End If
            Else
                ' Full layout, 363 by 455, for every WorkStyle other than 112 in this mode. It is
                ' used both for editing a row and for the WorkStyle 35 numeric entry.
                Width = 363
                Height = 455

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(1, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(1, 1) = 0 : Top = maincad.Top + 30
                End If

                ' The buttons form a row at Top 332 with 6-pixel gaps. Each is placed from the
                ' previous one's Left and Width, and ListBox8 sits 8 pixels below Button設定.
                Button設定.Left = 28 : Button設定.Top = 332   '基礎
                Button終了.Left = Button設定.Left + Button設定.Width + 6 : Button終了.Top = 332   '基礎
                ListBox8.Visible = True
                ListBox8.Left = 6 : ListBox8.Top = Button設定.Top + Button設定.Height + 8
                ListBox8.Width = 342
                Check仕様読込.Visible = True
                Check仕様読込.Left = Button終了.Left + Button終了.Width + 6
                Check仕様読込.Top = 332

                Group筋かい.Left = 136   '基礎
                Group筋かい.Top = 188   '基礎
                Group基準点.Visible = True
                Group大きさ.Visible = True
                Group基準座標.Visible = True
                Group壁倍率.Visible = True   '倍率
                Button計算.Visible = True
                Text斜め軸長.Visible = True
                Button7.Visible = True
                Button7.Enabled = True
                ' The length and step boxes, their labels and Button1, 2, 4 and 5 are fixed at
                ' rows between 14 and 41 inside their groups for this layout.
                TextＸ方向長.Top = 16
                TextＹ方向長.Top = 38
                Label2.Top = 19
                Label3.Top = 41

                Text斜め軸増減.Visible = True
                Button3.Visible = True
                Button6.Visible = True
                TextＸ方向増減.Top = 16
                TextＹ方向増減.Top = 38
                Button1.Top = 14
                Button2.Top = 36
                Button4.Top = 14
                Button5.Top = 36
                ' A WorkStyle other than 35 edits the selected row, so the reference-point choices
                ' follow its endpoints WWxx1, WWyy1 to WWxx2, WWyy2. WorkStyle 35 takes the Else
                ' branch, which is numeric entry seeded from SutiNyurokuData.
                If WorkStyle <> 35 Then
                    Group筋かい方向.Left = 6     '倍率
                    Group筋かい方向.Top = 283    '編集
                    Group筋かい方向.Visible = True      '編集
                    ' All nine reference radios are hidden first. The direction test below then
                    ' shows only the three that belong to the line's direction.
                    Radio基準ＬＵ.Visible = False : Radio基準ＬＭ.Visible = False
                    Radio基準ＬＤ.Visible = False : Radio基準ＣＵ.Visible = False
                    Radio基準ＣＭ.Visible = False : Radio基準ＣＤ.Visible = False
                    Radio基準ＲＵ.Visible = False : Radio基準ＲＭ.Visible = False
                    Radio基準ＲＤ.Visible = False

                    ' Direction test on the endpoints. Equal X shows ＣＵ, ＣＭ and ＣＤ and allows
                    ' Kijunten 1 or 2. Equal Y shows ＬＭ, ＣＭ and ＲＭ and allows 3 or 4. A sloped
                    ' line shows one diagonal pair plus ＣＭ and allows 5 or 7, or 6 or 8. A
                    ' Kijunten outside the allowed pair is forced to the first value of that pair.
                    If WWxx1 = WWxx2 Then
                        Radio基準ＣＵ.Visible = True : Radio基準ＣＭ.Visible = True
                        Radio基準ＣＤ.Visible = True
                        If Kijunten <> 1 And Kijunten <> 2 Then Kijunten = 1
                    ElseIf WWyy1 = WWyy2 Then
                        Radio基準ＬＭ.Visible = True : Radio基準ＣＭ.Visible = True
                        Radio基準ＲＭ.Visible = True
                        If Kijunten <> 3 And Kijunten <> 4 Then Kijunten = 3
                    ElseIf WWyy1 < WWyy2 Then
                        ' Y rising together with X rising keeps ＬＤ and ＲＵ (Kijunten 5 or 7). Y
                        ' rising with X falling keeps ＬＵ and ＲＤ (6 or 8). The Y-falling case below
                        ' mirrors this: a line from (0, 910) to (910, 0) shows ＬＵ and ＲＤ and
                        ' forces Kijunten to 6 unless it is already 6 or 8.
                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                            If Kijunten <> 5 And Kijunten <> 7 Then Kijunten = 5
                        Else
                            Radio基準ＬＵ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                            If Kijunten <> 6 And Kijunten <> 8 Then Kijunten = 6
                        End If
                    ElseIf WWyy1 > WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                            If Kijunten <> 6 And Kijunten <> 8 Then Kijunten = 6
                        Else
                            Radio基準ＬＤ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                            If Kijunten <> 5 And Kijunten <> 7 Then Kijunten = 5
                        End If
                    End If

                    ' Kijunten codes map to buttons as 1 ＣＵ, 2 ＣＤ, 3 ＬＭ, 4 ＲＭ, 5 ＲＵ, 6 ＲＤ, 7 ＬＤ, 8
                    ' ＬＵ. Code 0 has no line here, and the forcing above always leaves a nonzero
                    ' code, so Radio基準ＣＭ is visible but never preselected in this path.
                    If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                    If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                    If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                    If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                    If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                    If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
                    If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                    If Kijunten = 8 Then Radio基準ＬＵ.Checked = True

                    ' Group壁倍率 and Check仕様読込 were made visible above. Only a row whose field 0 is
                    ' 4 keeps them; any other row hides them again.
                    If CadData(WWorkLine, 0) = 4 Then
                        Group壁倍率.Visible = True
                        Check仕様読込.Visible = True
                    Else
                        Group壁倍率.Visible = False
                        Check仕様読込.Visible = False
                    End If
                Else
                    ''''''''''''''''''''''''''''''''''''''''''
                    Group回転.Visible = True
                    ' Numeric-entry layout. Group回転 and Panel1 appear, the caption and button text
                    ' change, and WWxx1 to WWyy2 are zeroed so that no endpoint from a selected
                    ' row carries into the entry.
                    Group回転.Left = 6 : Group回転.Top = 286
                    Text = "耐力壁数値入力"
                    Panel1.Visible = True

                    '軸組モードの数値入力用
                    Button設定.Text = "入　　力"
                    Group基準座標.Text = "オフセット(mm)"
                    WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 0
                    '壁量入力データより設定
                    If SutiNyurokuData(5) = 100 Then
                        ' When SutiNyurokuData(5) is 100, the wall type comes from KabeNyoryokuNO
                        ' minus 8. A value of 8 gives 0 and checks 壁05, 18 gives 10 and checks
                        ' 特殊壁, and 38 gives 30 and checks 特殊T. Values outside 8 to 38 check
                        ' nothing.
                        If KabeNyoryokuNO - 8 = 0 Then RadioButton壁05.Checked = True
                        If KabeNyoryokuNO - 8 = 1 Then RadioButton壁10.Checked = True
                        If KabeNyoryokuNO - 8 = 2 Then RadioButton壁15.Checked = True
                        If KabeNyoryokuNO - 8 = 3 Then RadioButton壁20.Checked = True
                        If KabeNyoryokuNO - 8 = 4 Then RadioButton壁25.Checked = True
                        If KabeNyoryokuNO - 8 = 5 Then RadioButton壁30.Checked = True
                        If KabeNyoryokuNO - 8 = 6 Then RadioButton壁35.Checked = True
                        If KabeNyoryokuNO - 8 = 7 Then RadioButton壁40.Checked = True
                        If KabeNyoryokuNO - 8 = 8 Then RadioButton壁45.Checked = True
                        If KabeNyoryokuNO - 8 = 9 Then RadioButton壁50.Checked = True
                        If KabeNyoryokuNO - 8 = 10 Then RadioButton特殊壁.Checked = True
                        If KabeNyoryokuNO - 8 = 11 Then RadioButton特殊A.Checked = True
                        If KabeNyoryokuNO - 8 = 12 Then RadioButton特殊B.Checked = True
                        If KabeNyoryokuNO - 8 = 13 Then RadioButton特殊C.Checked = True
                        If KabeNyoryokuNO - 8 = 14 Then RadioButton特殊D.Checked = True
                        If KabeNyoryokuNO - 8 = 15 Then RadioButton特殊E.Checked = True
                        If KabeNyoryokuNO - 8 = 16 Then RadioButton特殊F.Checked = True
                        If KabeNyoryokuNO - 8 = 17 Then RadioButton特殊G.Checked = True
                        If KabeNyoryokuNO - 8 = 18 Then RadioButton特殊H.Checked = True
                        If KabeNyoryokuNO - 8 = 19 Then RadioButton特殊I.Checked = True
                        If KabeNyoryokuNO - 8 = 20 Then RadioButton特殊J.Checked = True
                        If KabeNyoryokuNO - 8 = 21 Then RadioButton特殊K.Checked = True
                        If KabeNyoryokuNO - 8 = 22 Then RadioButton特殊L.Checked = True
                        If KabeNyoryokuNO - 8 = 23 Then RadioButton特殊M.Checked = True
                        If KabeNyoryokuNO - 8 = 24 Then RadioButton特殊N.Checked = True
                        If KabeNyoryokuNO - 8 = 25 Then RadioButton特殊O.Checked = True
                        If KabeNyoryokuNO - 8 = 26 Then RadioButton特殊P.Checked = True
                        If KabeNyoryokuNO - 8 = 27 Then RadioButton特殊Q.Checked = True
                        If KabeNyoryokuNO - 8 = 28 Then RadioButton特殊R.Checked = True
                        If KabeNyoryokuNO - 8 = 29 Then RadioButton特殊S.Checked = True
                        If KabeNyoryokuNO - 8 = 30 Then RadioButton特殊T.Checked = True
                    Else
                        ' Otherwise SutiNyurokuData(5) is used as the index directly: 0 to 9
                        ' select the factor buttons 壁05 to 壁50, 10 selects 特殊壁, and 11 to 30
                        ' select 特殊A to 特殊T. Any other value checks nothing.
                        If SutiNyurokuData(5) = 0 Then RadioButton壁05.Checked = True
                        If SutiNyurokuData(5) = 1 Then RadioButton壁10.Checked = True
                        If SutiNyurokuData(5) = 2 Then RadioButton壁15.Checked = True
                        If SutiNyurokuData(5) = 3 Then RadioButton壁20.Checked = True
                        If SutiNyurokuData(5) = 4 Then RadioButton壁25.Checked = True
                        If SutiNyurokuData(5) = 5 Then RadioButton壁30.Checked = True
                        If SutiNyurokuData(5) = 6 Then RadioButton壁35.Checked = True
                        If SutiNyurokuData(5) = 7 Then RadioButton壁40.Checked = True
                        If SutiNyurokuData(5) = 8 Then RadioButton壁45.Checked = True
                        If SutiNyurokuData(5) = 9 Then RadioButton壁50.Checked = True
                        If SutiNyurokuData(5) = 10 Then RadioButton特殊壁.Checked = True
                        If SutiNyurokuData(5) = 11 Then RadioButton特殊A.Checked = True
                        If SutiNyurokuData(5) = 12 Then RadioButton特殊B.Checked = True
                        If SutiNyurokuData(5) = 13 Then RadioButton特殊C.Checked = True
                        If SutiNyurokuData(5) = 14 Then RadioButton特殊D.Checked = True
                        If SutiNyurokuData(5) = 15 Then RadioButton特殊E.Checked = True
                        If SutiNyurokuData(5) = 16 Then RadioButton特殊F.Checked = True
                        If SutiNyurokuData(5) = 17 Then RadioButton特殊G.Checked = True
                        If SutiNyurokuData(5) = 18 Then RadioButton特殊H.Checked = True
                        If SutiNyurokuData(5) = 19 Then RadioButton特殊I.Checked = True
                        If SutiNyurokuData(5) = 20 Then RadioButton特殊J.Checked = True
                        If SutiNyurokuData(5) = 21 Then RadioButton特殊K.Checked = True
                        If SutiNyurokuData(5) = 22 Then RadioButton特殊L.Checked = True
                        If SutiNyurokuData(5) = 23 Then RadioButton特殊M.Checked = True
                        If SutiNyurokuData(5) = 24 Then RadioButton特殊N.Checked = True
                        If SutiNyurokuData(5) = 25 Then RadioButton特殊O.Checked = True
                        If SutiNyurokuData(5) = 26 Then RadioButton特殊P.Checked = True
                        If SutiNyurokuData(5) = 27 Then RadioButton特殊Q.Checked = True
                        If SutiNyurokuData(5) = 28 Then RadioButton特殊R.Checked = True
                        If SutiNyurokuData(5) = 29 Then RadioButton特殊S.Checked = True
                        If SutiNyurokuData(5) = 30 Then RadioButton特殊T.Checked = True
                    End If
                    ' SutiNyurokuData(0) selects the direction: 0 checks RadioButtonＸ方向 and 1
                    ' checks RadioButtonＹ方向. Other values check neither, and that also skips the
                    ' reference restore further down.
                    If SutiNyurokuData(0) = 0 Then RadioButtonＸ方向.Checked = True
                    If SutiNyurokuData(0) = 1 Then RadioButtonＹ方向.Checked = True
                    ' The offset boxes are hidden in numeric entry, so only the length and step
                    ' boxes carry values.
                    TextＸ座標オフセット.Visible = False : TextＹ座標オフセット.Visible = False
                    ' A stored length of zero is replaced by twice GRID, so with GRID at 455 the
                    ' box would show "910.0". A nonzero length is shown as stored, with one
                    ' decimal. The Y length below follows the same rule with SutiNyurokuData(4).
                    If SutiNyurokuData(3) = 0 Then
                        TextＸ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＸ方向長.Text = Format(SutiNyurokuData(3), "0.0")
                    End If
                    If SutiNyurokuData(4) = 0 Then
                        TextＹ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＹ方向長.Text = Format(SutiNyurokuData(4), "0.0")
                    End If
                    ' SutiNyurokuData(21) and (22) are the amounts shown in the X and Y step
                    ' boxes. Every numeric-entry mode reads these same two indices.
                    TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                    TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")
                    Text回転角度.Text = HooiKaiten
                    ' Radio基準ＣＭ is disabled and tinted dark grey so it cannot be chosen here, and
                    ' Button7 is disabled as well.
                    Radio基準ＣＭ.Enabled = False : Radio基準ＣＭ.BackColor = Drawing.Color.DarkGray
                    Button7.Enabled = False
                    ' The entry value of Kijunten, saved in Dfkijunten, is reapplied only when it
                    ' fits the direction. X accepts 3 or 4 (ＬＭ or ＲＭ) and Y accepts 1 or 2 (ＣＵ or
                    ' ＣＤ). Any other saved value leaves the reference buttons as they are.
                    If RadioButtonＸ方向.Checked = True Then
                        If Dfkijunten = 3 Or Dfkijunten = 4 Then
                            If Dfkijunten = 3 Then Radio基準ＬＭ.Checked = True
                            If Dfkijunten = 4 Then Radio基準ＲＭ.Checked = True
                        End If
                    ElseIf RadioButtonＹ方向.Checked = True Then
                        If Dfkijunten = 1 Then Radio基準ＣＵ.Checked = True
                        If Dfkijunten = 2 Then Radio基準ＣＤ.Checked = True
                    End If

                End If
            End If
            ' Group壁仕様 appears only when maincad's Check枠組壁工法 is off and TutiKABEBairituChk is
            ' False. Even then it needs WorkStyle 35 and a checked factor button from 壁10 to 壁50;
            ' 壁05 and the special buttons never show it. KabeSiyoNo 1 to 8 then checks the
            ' matching spec button.
            If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                If WorkStyle = 35 And (RadioButton壁10.Checked = True Or RadioButton壁15.Checked = True Or RadioButton壁20.Checked = True Or RadioButton壁25.Checked = True Or RadioButton壁30.Checked = True Or RadioButton壁35.Checked = True Or RadioButton壁40.Checked = True Or RadioButton壁45.Checked = True Or RadioButton壁50.Checked = True) Then
                    Group壁仕様.Visible = True   '基礎
                    If KabeSiyoNo = 1 Then Radio壁仕様1.Checked = True
                    If KabeSiyoNo = 2 Then Radio壁仕様2.Checked = True
                    If KabeSiyoNo = 3 Then Radio壁仕様3.Checked = True
                    If KabeSiyoNo = 4 Then Radio壁仕様4.Checked = True
                    If KabeSiyoNo = 5 Then Radio壁仕様5.Checked = True
                    If KabeSiyoNo = 6 Then Radio壁仕様6.Checked = True
                    If KabeSiyoNo = 7 Then Radio壁仕様7.Checked = True
                    If KabeSiyoNo = 8 Then Radio壁仕様8.Checked = True
                End If
            Else
                ' When either outer condition fails, Radio壁仕様1 is checked, so the spec choice
                ' returns to the first option.
                Radio壁仕様1.Checked = True
            End If


            ' SutiNyurokuData(5) chooses the list. Below 10, リスト８表示 fills ListBox8 unless
            ' TutiKABEBairituChk is True. At exactly 10 the list is cleared and hidden. Above 10,
            ' リスト８１表示 runs. In the single-line If, both statements after Else belong to the Else
            ' part.
            If SutiNyurokuData(5) < 10 Then
                If TutiKABEBairituChk = False Then リスト８表示() Else ListBox8.Items.Clear() : ListBox8.Visible = False
            ElseIf SutiNyurokuData(5) = 10 Then
                ListBox8.Items.Clear() : ListBox8.Visible = False
            Else
                リスト８１表示()
            End If
        ElseIf WorkSentakuSyile = 0 Then ''''''''''''''''''''''''''''''''''''''''''''
            '床編集（単体選択）

            If KoFormSettei(0, 0) = 0 Then
                ' The floor mode uses row 0 of KoFormSettei for its saved position.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(0, 0)
            End If

            If KoFormSettei(0, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(0, 1)
            End If

            ' Base floor size is 363 by 330. The bounds check below uses this size, even when
            ' WorkStyle 35 later enlarges the dialog to 416 by 375.
            Width = 363 : Height = 330

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(0, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(0, 1) = 0 : Top = maincad.Top + 30
            End If

            ' Floor layout: the buttons sit at Top 267, Group部屋名 at Top 97 and Group床属性 at Top
            ' 184, all in the left column.
            Button設定.Left = 56 : Button設定.Top = 267 '床
            Button終了.Left = 190 : Button終了.Top = 267 '床
            Group床属性.Left = 6 : Group床属性.Top = 184 '床
            Group部屋名.Left = 6 : Group部屋名.Top = 97 '床

            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True
            Group部屋名.Visible = True '床
            Group床属性.Visible = True '床
            Button計算.Visible = True '床


            ' With Kaisu equal to 1, Group床属性 is still shown but its options cannot be changed.
            If Kaisu = 1 Then Group床属性.Enabled = False

            If YukaZokuSei = 1 Then
                ' YukaZokuSei 1 checks Radio面積考慮有重心考慮無 and 2 checks Radio面積重心考慮無. The first test
                ' already takes 1, so every other value, 0 included, checks Radio面積重心考慮有.
                Radio面積考慮有重心考慮無.Checked = True
            ElseIf YukaZokuSei = 1 Or YukaZokuSei = 2 Then
                Radio面積重心考慮無.Checked = True
            Else
                Radio面積重心考慮有.Checked = True
            End If


            ' The room combo is owner-drawn by Combo部屋名_DrawItem with fixed 15-pixel items. It is
            ' emptied before being refilled from the room-name file below.
            Combo部屋名.DrawMode = DrawMode.OwnerDrawFixed
            Combo部屋名.ItemHeight = 15
            AddHandler Combo部屋名.DrawItem, AddressOf Combo部屋名_DrawItem
            Combo部屋名.Items.Clear()
            '室名一覧の読み込み
            If Dir(KihonFolder & "\室名一覧.DAT") = "" Then GoTo ROOP_EXIT
            ' Dir returns an empty string when 室名一覧.DAT is not in KihonFolder, and the jump to
            ' ROOP_EXIT then skips the read and leaves the list empty. Otherwise FreeFile supplies
            ' an unused file number, and every line of the file becomes one item in file order,
            ' with blank lines and repeated names kept.
            Dim Fn As Integer = FreeFile()
            Dim TextLine As String
            FileOpen(Fn, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            Do Until EOF(Fn)
                TextLine = LineInput(Fn)
                Combo部屋名.Items.Add(TextLine)
            Loop
            FileClose(Fn)
ROOP_EXIT:
            ' Situmei becomes the combo text whether or not the file was read, so an existing room
            ' name still shows when the list is empty.
            Combo部屋名.Text = Situmei
            TextBox1.Text = ""
            TextBox1.Visible = False
            Label1.Visible = False

            ' SutiNyurokuData(16) plus 3 picks RadioButton9 to RadioButton13. A value of 0 gives 3
            ' and checks RadioButton9, and 4 gives 7 and checks RadioButton13. Values outside 0 to
            ' 4 check none of them.
            If SutiNyurokuData(16) + 3 = 3 Then RadioButton9.Checked = True
            If SutiNyurokuData(16) + 3 = 4 Then RadioButton10.Checked = True
            If SutiNyurokuData(16) + 3 = 5 Then RadioButton11.Checked = True
            If SutiNyurokuData(16) + 3 = 6 Then RadioButton12.Checked = True
            If SutiNyurokuData(16) + 3 = 7 Then RadioButton13.Checked = True

            ' YukaHojosenChk is set True exactly when field 0 of the selected row is 1. It is
            ' shared state and is not read again in this method.
            If CadData(WWorkLine, 0) = 1 Then
                YukaHojosenChk = True
            Else
                YukaHojosenChk = False
            End If

            If WorkStyle = 35 Then
                ' Numeric floor entry enlarges the dialog after the bounds check has run. It adds
                ' Group回転 under the floor groups, Group部屋種類 beside Group床属性 and Group帖数 in a new
                ' right column, and moves both buttons to Top 311.
                Width = 416 : Height = 375

                Group回転.Visible = True
                Group回転.Left = 6 : Group回転.Top = 261

                Group部屋種類.Visible = True '床
                Group部屋種類.Left = 255 : Group部屋種類.Top = 184 '床
                Group帖数.Visible = True   '床
                Group帖数.Left = 354 : Group帖数.Top = 6   '床

                Button設定.Top = 311
                Button終了.Top = 311

                Text = "床数値入力"
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                ' The room name from SutiNyurokuData(9) replaces the Situmei set above. The
                ' lengths come from indices 7 and 8 and the steps from 21 and 22, all with one
                ' decimal.
                Combo部屋名.Text = SutiNyurokuData(9)
                WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 0
                TextＸ座標オフセット.Visible = False : TextＹ座標オフセット.Visible = False
                TextＸ方向長.Text = Format(SutiNyurokuData(7), "0.0")
                TextＹ方向長.Text = Format(SutiNyurokuData(8), "0.0")
                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")
                Text回転角度.Text = HooiKaiten
                ' TatamiMai 0 to 13 selects one of the fourteen 帖数 buttons, from Radio帖数直 at 0 to
                ' Radio帖数125 at 13. Any other value selects none.
                If TatamiMai = 0 Then Radio帖数直.Checked = True
                If TatamiMai = 1 Then Radio帖数05.Checked = True
                If TatamiMai = 2 Then Radio帖数1v.Checked = True
                If TatamiMai = 3 Then Radio帖数1h.Checked = True
                If TatamiMai = 4 Then Radio帖数2.Checked = True
                If TatamiMai = 5 Then Radio帖数3v.Checked = True
                If TatamiMai = 6 Then Radio帖数3h.Checked = True
                If TatamiMai = 7 Then Radio帖数45.Checked = True
                If TatamiMai = 8 Then Radio帖数6v.Checked = True
                If TatamiMai = 9 Then Radio帖数6h.Checked = True
                If TatamiMai = 10 Then Radio帖数8.Checked = True
                If TatamiMai = 11 Then Radio帖数10v.Checked = True
                If TatamiMai = 12 Then Radio帖数10h.Checked = True
                If TatamiMai = 13 Then Radio帖数125.Checked = True

                ' In floor entry the diagonal-axis length and step boxes, Label面材 and Button3, 6
                ' and 7 are disabled.
                Label面材.Enabled = False
                Text斜め軸長.Enabled = False
                Text斜め軸増減.Enabled = False
                Button7.Enabled = False
                Button3.Enabled = False
                Button6.Enabled = False
            End If

            '多角形設定　追加
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
            ' Kijunten is used here unchanged, with all nine codes and 0 meaning Radio基準ＣＭ: 8 ＬＵ,
            ' 3 ＬＭ, 7 ＬＤ, 1 ＣＵ, 0 ＣＭ, 2 ＣＤ, 5 ＲＵ, 4 ＲＭ, 6 ＲＤ. A value outside 0 to 8 checks
            ' nothing.
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
            '任意軸名付加
            If KoFormSettei(5, 0) = 0 Then
                ' The axis-name mode needs WorkStyle 6 as well as WorkSentakuSyile 2. Row 5 of
                ' KoFormSettei holds its position.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(5, 0)
            End If

            If KoFormSettei(5, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(5, 1)
            End If

            Text = "任意軸名付加"

            ' Only Group通芯名 and the two buttons are shown, in a 291 by 159 window.
            Group通芯名.Visible = True : Group通芯名.Top = 6 : Group通芯名.Left = 6
            Width = 291 : Height = 159

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(5, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(5, 1) = 0 : Top = maincad.Top + 30
            End If

            Button設定.Left = 26 : Button設定.Top = 97
            Button終了.Left = 149 : Button終了.Top = 97

            '胴差し柱
        ElseIf WorkSentakuSyile = 3 Then
            ' This mode uses KoFormSettei row 2 and a 276 by 235 window.
            If KoFormSettei(2, 0) = 0 Then
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(2, 0)
            End If
            If KoFormSettei(2, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(2, 1)
            End If

            Width = 276 : Height = 235

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(2, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(2, 1) = 0 : Top = maincad.Top + 30
            End If


            ' Group基準座標 and Group胴差し柱接合 share the same spot at 29, 40. At most one of them is made
            ' visible below: field 0 equal to 6 shows the first, 8 shows the second, and 400 shows
            ' Group接合金物 at 6, 6.
            Group基準座標.Left = 29 : Group基準座標.Top = 40
            Group胴差し柱接合.Left = 29 : Group胴差し柱接合.Top = 40
            Group接合金物.Left = 6 : Group接合金物.Top = 6

            Button設定.Left = 29 : Button設定.Top = 167
            Button終了.Left = 141 : Button終了.Top = 167

            ' The eleven hardware labels take their text from row 0 of KanaITIRAN, columns 0 to
            ' 10. They therefore show the same codes that the button selection below compares
            ' against.
            Label出隅１.Text = ""
            Label出隅２.Text = ""
            Label金符00.Text = KanaITIRAN(0, 0)
            Label金符065.Text = KanaITIRAN(0, 1)
            Label金符10.Text = KanaITIRAN(0, 2)
            Label金符14.Text = KanaITIRAN(0, 3)
            Label金符16.Text = KanaITIRAN(0, 4)
            Label金符18.Text = KanaITIRAN(0, 5)
            Label金符28.Text = KanaITIRAN(0, 6)
            Label金符37.Text = KanaITIRAN(0, 7)
            Label金符47.Text = KanaITIRAN(0, 8)
            Label金符56.Text = KanaITIRAN(0, 9)
            Label金符56超.Text = KanaITIRAN(0, 10)
            If CadData(WWorkLine, 0) = 6 Then
                ' Work holds X1, X2, Y1 and Y2 in that order, the same order mode 4 uses. This
                ' mode fills only the first endpoint and zeros the second pair; the X and Y boxes
                ' show that point with one decimal.
                Work(0) = WWxx1 : Work(1) = 0 : Work(2) = WWyy1 : Work(3) = 0
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
                Group基準座標.Visible = True

            ElseIf CadData(WWorkLine, 0) = 400 Then
                Work(0) = WWxx1 : Work(1) = 0 : Work(2) = WWyy1 : Work(3) = 0

                Group接合金物.Visible = True
                ' The hardware button is chosen by comparing field 10 with KanaITIRAN(0, 1) to (0,
                ' 9). A value equal to column 0 or column 10, or to none of them, leaves every
                ' button unchecked. If two columns held the same text, the later button would end
                ' up checked.
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 1) Then Radio接金065.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 2) Then Radio接金10.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 3) Then Radio接金14.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 4) Then Radio接金16.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 5) Then Radio接金18.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 6) Then Radio接金28.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 7) Then Radio接金37.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 8) Then Radio接金47.Checked = True
                If CadData(WWorkLine, 10) = KanaITIRAN(0, 9) Then Radio接金56.Checked = True

            ElseIf CadData(WWorkLine, 0) = 8 Then
                Work(0) = WWxx1 : Work(1) = 0 : Work(2) = WWyy1 : Work(3) = 0
                Group胴差し柱接合.Visible = True
                Label出隅１.Text = "" : Label出隅２.Text = ""

                ' Fields 9 and 10 hold a flag for each of the two posts. A value of 1 shows 出隅柱 in
                ' the matching label, and any other value shows その他柱.
                If CadData(WWorkLine, 9) = 1 Then Label出隅１.Text = "出隅柱" Else Label出隅１.Text = "その他柱"
                If CadData(WWorkLine, 10) = 1 Then Label出隅２.Text = "出隅柱" Else Label出隅２.Text = "その他柱"


                ' Field 11 selects the connection type: 1 or 31 checks RadioT1, 2 or 32 checks
                ' RadioT2, 33 checks RadioT3, and anything else checks Radioなし.
                If CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 31 Then '山型
                    RadioT1.Checked = True
                ElseIf CadData(WWorkLine, 11) = 2 Or CadData(WWorkLine, 11) = 32 Then 'たるき形
                    RadioT2.Checked = True
                ElseIf CadData(WWorkLine, 11) = 33 Then '指し掛け
                    RadioT3.Checked = True
                Else
                    Radioなし.Checked = True
                End If
            End If
            Group基準座標.Select()

        ElseIf WorkSentakuSyile = 4 Then

            ' Mode 4 uses row 3 of KoFormSettei and a 363 by 255 window.
            If KoFormSettei(3, 0) = 0 Then
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(3, 0)
            End If
            If KoFormSettei(3, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(3, 1)
            End If

            Width = 363 : Height = 255

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(3, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(3, 1) = 0 : Top = maincad.Top + 30
            End If

            Button設定.Left = 56 : Button設定.Top = 186   '床
            Button終了.Left = 190 : Button終了.Top = 186  '床

            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True '床
            Button計算.Visible = True   '床

            ' All nine reference radios start hidden here, and only a vertical or a horizontal
            ' line shows three of them.
            Radio基準ＬＵ.Visible = False : Radio基準ＬＭ.Visible = False
            Radio基準ＬＤ.Visible = False : Radio基準ＣＵ.Visible = False
            Radio基準ＣＭ.Visible = False : Radio基準ＣＤ.Visible = False
            Radio基準ＲＵ.Visible = False : Radio基準ＲＭ.Visible = False
            Radio基準ＲＤ.Visible = False
            Label面材.Enabled = False
            Text斜め軸長.Enabled = False
            Text斜め軸増減.Enabled = False
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            ' Only axis-aligned lines are handled. Equal X enables only the Y length and step box
            ' with Button2 and Button5; equal Y enables only the X ones with Button1 and Button4.
            ' Kijunten is forced into the pair 1/2 or 3/4, as in mode 1. A sloped line takes
            ' neither branch, keeps Kijunten as it is and shows no reference radio.
            If WWxx1 = WWxx2 Then
                Radio基準ＣＵ.Visible = True 'true visible
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                TextＸ方向長.Enabled = False
                TextＹ方向長.Enabled = True
                TextＸ方向増減.Enabled = False
                ' Both step boxes are reset to "0.0" in either direction, including the disabled
                ' one.
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Enabled = True
                TextＹ方向増減.Text = "0.0"
                Button1.Enabled = False
                Button4.Enabled = False
                Button2.Enabled = True
                Button5.Enabled = True
                If Kijunten <> 1 And Kijunten <> 2 Then Kijunten = 1
            ElseIf WWyy1 = WWyy2 Then
                Radio基準ＬＭ.Visible = True 'true visible
                Radio基準ＣＭ.Visible = True
                Radio基準ＲＭ.Visible = True
                TextＸ方向長.Enabled = True
                TextＹ方向長.Enabled = False
                TextＸ方向増減.Enabled = True
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Enabled = False
                TextＹ方向増減.Text = "0.0"
                Button1.Enabled = True
                Button4.Enabled = True
                Button2.Enabled = False
                Button5.Enabled = False
                If Kijunten <> 3 And Kijunten <> 4 Then Kijunten = 3
            End If
            '多角形設定　追加
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
            ' Work receives both endpoints in the order X1, X2, Y1, Y2.
            Work(0) = WWxx1 : Work(1) = WWxx2 : Work(2) = WWyy1 : Work(3) = WWyy2

        ElseIf WorkSentakuSyile = 6 Then
            '小屋裏or太陽光
            If KoFormSettei(4, 0) = 0 Then
                ' Mode 6 uses KoFormSettei row 4. Group物置高 joins the base, size and coordinate
                ' groups in the left column at Top 97.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(4, 0)
            End If
            If KoFormSettei(4, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(4, 1)
            End If

            Group基準点.Visible = True   '小屋・太陽光
            Group大きさ.Visible = True   '小屋・太陽光
            Group基準座標.Visible = True     '小屋・太陽光
            Button計算.Visible = True    '小屋・太陽光
            Group物置高.Visible = True
            Group物置高.Left = 6 : Group物置高.Top = 97
            Label面材.Enabled = False
            Text斜め軸長.Enabled = False
            Text斜め軸増減.Enabled = False
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            If WorkStyle <> 35 Then   '小屋

                ' With KaitenChk set, Work is zeroed instead of taking the endpoints. Either way,
                ' Work is filled before ZahyoSantei is called directly below.
                If KaitenChk = True Then
                    Work(0) = 0    '方位キー追加
                    Work(1) = 0
                    Work(2) = 0
                    Work(3) = 0
                Else
                    Work(0) = WWxx1    '方位キー追加
                    Work(1) = WWxx2
                    Work(2) = WWyy1
                    Work(3) = WWyy2
                End If
                ZahyoSantei()
                Combo部屋名.Text = Situmei
                Width = 363 : Height = 311

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(4, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(4, 1) = 0 : Top = maincad.Top + 30
                End If

                Button設定.Left = 56 : Button設定.Top = 242   '小屋
                Button終了.Left = 190 : Button終了.Top = 242  '小屋
                Group小屋太陽.Visible = True
                Group小屋太陽.Left = 6 : Group小屋太陽.Top = 184
            Else
                ' Numeric entry in this mode uses a 416 by 351 window, with Group回転 above
                ' Group小屋太陽 and Group帖数 on the right. The lengths come from SutiNyurokuData(10)
                ' and (11).
                Width = 416 : Height = 351

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(4, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(4, 1) = 0 : Top = maincad.Top + 30
                End If

                Button設定.Left = 56 : Button設定.Top = 282
                Button終了.Left = 190 : Button終了.Top = 282
                Group回転.Visible = True
                Group回転.Left = 6 : Group回転.Top = 184
                Group小屋太陽.Visible = True
                Group小屋太陽.Left = 6 : Group小屋太陽.Top = 233
                Group帖数.Visible = True   '床
                Group帖数.Left = 354 : Group帖数.Top = 6   '床
                Text回転角度.Text = HooiKaiten

                Text = "小屋裏・太陽光P 数値入力"
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                Combo部屋名.Text = ""
                WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 0
                TextＸ座標オフセット.Visible = False : TextＹ座標オフセット.Visible = False
                TextＸ方向長.Text = Format(SutiNyurokuData(10), "0.0")
                TextＹ方向長.Text = Format(SutiNyurokuData(11), "0.0")
                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")
                If TatamiMai = 0 Then Radio帖数直.Checked = True
                If TatamiMai = 1 Then Radio帖数05.Checked = True
                If TatamiMai = 2 Then Radio帖数1v.Checked = True
                If TatamiMai = 3 Then Radio帖数1h.Checked = True
                If TatamiMai = 4 Then Radio帖数2.Checked = True
                If TatamiMai = 5 Then Radio帖数3v.Checked = True
                If TatamiMai = 6 Then Radio帖数3h.Checked = True
                If TatamiMai = 7 Then Radio帖数45.Checked = True
                If TatamiMai = 8 Then Radio帖数6v.Checked = True
                If TatamiMai = 9 Then Radio帖数6h.Checked = True
                If TatamiMai = 10 Then Radio帖数8.Checked = True
                If TatamiMai = 11 Then Radio帖数10v.Checked = True
                If TatamiMai = 12 Then Radio帖数10h.Checked = True
                If TatamiMai = 13 Then Radio帖数125.Checked = True

                '多角形設定　追加
                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
            End If
            '多角形設定　追加
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
            ' KoyaTakasa is multiplied by 1000 for display, so 1.4 shows "1400.0", and zero falls
            ' back to "2100.0". The maximum label uses MaxKoyaTakasa indexed by Kaisu on the same
            ' scale.
            If KoyaTakasa = 0 Then Text物置高.Text = "2100.0" Else Text物置高.Text = Format(KoyaTakasa * 1000, "0.0")
            Label物置最大高.Text = Format(MaxKoyaTakasa(Kaisu) * 1000, "0.0")

            ' The second Group小屋太陽 choice is offered only when TaiyoPanelRitu1 and TaiyoPanelRitu2
            ' are both nonzero. Otherwise TaiyoPanel is reset to 0 and the first choice is
            ' checked. When the choice is allowed, TaiyoPanel 1 checks the second option and any
            ' other value checks the first.
            If TaiyoPanelRitu1 = 0 Or TaiyoPanelRitu2 = 0 Then
                TaiyoPanel = 0 : Radio小屋太陽１.Checked = True
                Radio小屋太陽２.Enabled = False
            Else
                Radio小屋太陽２.Enabled = True
                If TaiyoPanel = 1 Then
                    Radio小屋太陽２.Checked = True
                Else
                    Radio小屋太陽１.Checked = True
                End If
            End If

        ElseIf WorkSentakuSyile = 8 Then
            '  /////////////////////床倍率の追加////////////////////////
            ''床倍率が選択された時（床倍率区画エリア定義）
            '座標取得シートから場所設定
            If KoFormSettei(9, 0) = 0 Then
                ' The floor-zone mode uses row 9 of KoFormSettei and a 290 by 405 window.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(9, 0)
            End If
            If KoFormSettei(9, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(9, 1)
            End If

            Width = 290 : Height = 405

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(9, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(9, 1) = 0 : Top = maincad.Top + 30
            End If

            Button設定.Left = 6 : Button設定.Top = 335
            Button終了.Left = Button設定.Left + Button設定.Width + 3 : Button終了.Top = 335 '

            ' Three buttons sit on the right. Button呼出 and Button呼出2 stack at Top 331 and 353.
            ' Button床剛性表示 is a 20-pixel strip one pixel to their left, and its height runs from
            ' the top of the first to the bottom of the second: 353 + 22 − 331 = 44 if Button呼出2
            ' were 22 high.
            Button呼出.Left = 229 : Button呼出.Top = 331 ' 右の3つ
            Button呼出.Visible = True
            Button呼出2.Left = 229 : Button呼出2.Top = 353 ' 右の3つ
            Button呼出2.Visible = True
            Button床剛性表示.Width = 20
            Button床剛性表示.Height = Button呼出2.Top + Button呼出2.Height - Button呼出.Top
            Button床剛性表示.Top = 331 ' 右の3つ
            Button床剛性表示.Left = Button呼出.Left - Button床剛性表示.Width - 1
            Button床剛性表示.Visible = True

            Group床区画.Visible = True
            Group床区画.Left = 6 : Group床区画.Top = 6
            ' Group床倍率合成 is placed at Left 283. The 合成, 転写 and 初期 buttons start at Left 340, each
            ' placed 3 pixels right of the previous one.
            Group床倍率合成.Left = 283 : Group床倍率合成.Top = 6


            Button合成.Left = 340 : Button合成.Top = 335   '合成
            Button転写.Left = Button合成.Left + Button合成.Width + 3 : Button転写.Top = 335  '転写
            Button初期.Left = Button転写.Left + Button転写.Width + 3 : Button初期.Top = 335   '初期

            Group壁線方向距離.Left = 283 : Group壁線方向距離.Top = 6
            ' Group火打床倍率 sits 6 pixels below Group壁線方向距離 and moves with that group's height.
            Group火打床倍率.Left = 283 : Group火打床倍率.Top = Group壁線方向距離.Top + Group壁線方向距離.Height + 6

            Button計算.Visible = True '床
            ' Button計算 is right-aligned 10 pixels inside the right edge of Group床区画.
            Button計算.Left = Group床区画.Left + Group床区画.Width - Button計算.Width - 10 '床

            Label区画線間距離.Text = ""
            Label最短距離.Text = ""

            ' In this mode Work(0) holds the row index itself, not a coordinate.
            Work(0) = WWorkLine
            Text区画名称.Text = CadData(WWorkLine, 5)

            ' Field 11 packs two distances as "a◇b". The value a goes to Text最短距離２ and b to
            ' Text最短距離１, each passed through Format with one decimal, and a value whose Val is 0
            ' is shown blank. Without ◇, a positive number fills only Text最短距離２; zero, empty or
            ' non-numeric text clears both boxes.
            If InStr(CadData(WWorkLine, 11), "◇") > 0 Then
                Text最短距離２.Text = Format(Strings.Left(CadData(WWorkLine, 11), InStr(CadData(WWorkLine, 11), "◇") - 1), "0.0")
                Text最短距離１.Text = Format(Mid(CadData(WWorkLine, 11), InStr(CadData(WWorkLine, 11), "◇") + 1), "0.0")
                If Val(Text最短距離２.Text) = 0 Then Text最短距離２.Text = ""
                If Val(Text最短距離１.Text) = 0 Then Text最短距離１.Text = ""
            ElseIf Val(CadData(WWorkLine, 11)) > 0 Then
                Text最短距離２.Text = Format(CadData(WWorkLine, 11), "0.0") : Text最短距離１.Text = ""
            Else
                Text最短距離２.Text = "" : Text最短距離１.Text = ""
            End If
            ' Field 12 takes one of three forms: "0" or empty (nothing stored), a plain distance,
            ' or twelve ◇-separated fields. The twelve fields are the zone 1 correction distance;
            ' then kind, floor factor, distance and amount for zone 1; the same four for zone 3;
            ' and kind, factor and distance for zone 13.
            BACK = CadData(WWorkLine, 12)
            Back1 = CadData(WWorkLine, 12)

            If BACK = "0" Or BACK = "" Then
                Textゾーン１補正距離.Text = ""

            ElseIf InStr(BACK, "◇") > 0 Then
                ' Each step reads the text before the next ◇, then drops that text and its
                ' separator from Back1; the last field is whatever remains. Example:
                ' "910◇A◇1.5◇3640◇2◇B◇0◇0◇0◇C◇1.2◇1820" fills the boxes with 910.0, A, 1.50,
                ' 3640.0, 2.00, B, three blanks, C, 1.20 and 1820.0.
                Textゾーン１補正距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)

                ' When a field is missing, InStr returns 0 and Strings.Left receives a length of
                ' -1, which raises an error. On Error Resume Next skips that assignment, so the
                ' box keeps its previous text. Mid with start 1 then leaves Back1 whole for the
                ' next step.
                Text合成ゾーン１種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン１床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                ' Zero values are shown as empty boxes rather than "0.00", so a blank box and a
                ' stored zero look the same to the user.
                If Val(Text合成ゾーン１床倍.Text) = 0 Then Text合成ゾーン１床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン１距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                If Val(Text合成ゾーン１距離.Text) = 0 Then Text合成ゾーン１距離.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン１床量.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン１床量.Text) = 0 Then Text合成ゾーン１床量.Text = ""

                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン３種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン３床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン３床倍.Text) = 0 Then Text合成ゾーン３床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン３距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                If Val(Text合成ゾーン３距離.Text) = 0 Then Text合成ゾーン３距離.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン３床量.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン３床量.Text) = 0 Then Text合成ゾーン３床量.Text = ""

                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン１３種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン１３床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン１３床倍.Text) = 0 Then Text合成ゾーン１３床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                ' The last zone 13 field is everything after the eleventh ◇. It is read with Val,
                ' so any text after the leading number is ignored.
                Text合成ゾーン１３距離.Text = Format(Val(Back1), "0.0")
                If Val(Text合成ゾーン１３距離.Text) = 0 Then Text合成ゾーン１３距離.Text = ""
            Else
                ' Without any ◇, the whole field is taken as the zone 1 correction distance, so
                ' "455" shows "455.0".
                Textゾーン１補正距離.Text = Format(Val(BACK), "0.0")
            End If

            ' Field 13 uses the same twelve-field layout for zone 2, zone 4 and zone 24. BACK is
            ' overwritten here, which is why field 12 is read again before the final call.
            BACK = CadData(WWorkLine, 13)
            Back1 = CadData(WWorkLine, 13)

            If BACK = "0" Or BACK = "" Then
                Textゾーン２補正距離.Text = ""
            ElseIf InStr(BACK, "◇") > 0 Then
                Textゾーン２補正距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン２床倍.Text) = 0 Then Text合成ゾーン２床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                If Val(Text合成ゾーン２距離.Text) = 0 Then Text合成ゾーン２距離.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２床量.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン２床量.Text) = 0 Then Text合成ゾーン２床量.Text = ""

                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン４種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン４床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン４床倍.Text) = 0 Then Text合成ゾーン４床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン４距離.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.0")
                If Val(Text合成ゾーン４距離.Text) = 0 Then Text合成ゾーン４距離.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン４床量.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン４床量.Text) = 0 Then Text合成ゾーン４床量.Text = ""

                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２４種類.Text = Trim(Strings.Left(Back1, InStr(Back1, "◇") - 1))
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２４床倍.Text = Format(Val(Strings.Left(Back1, InStr(Back1, "◇") - 1)), "0.00")
                If Val(Text合成ゾーン２４床倍.Text) = 0 Then Text合成ゾーン２４床倍.Text = ""
                Back1 = Mid(Back1, InStr(Back1, "◇") + 1)
                Text合成ゾーン２４距離.Text = Format(Val(Back1), "0.0")
                If Val(Text合成ゾーン２４距離.Text) = 0 Then Text合成ゾーン２４距離.Text = ""
            Else
                Textゾーン２補正距離.Text = Format(Val(BACK), "0.0")
            End If

            ' Field 14 is "factor◇kind" for the zone 1 correction, and both parts are copied as
            ' text without reformatting. Without ◇, both boxes are cleared.
            If InStr(CadData(WWorkLine, 14), "◇") > 0 Then
                Textゾーン１補正床倍.Text = Strings.Left(CadData(WWorkLine, 14), InStr(CadData(WWorkLine, 14), "◇") - 1)
                Textゾーン１補正種類.Text = Mid(CadData(WWorkLine, 14), InStr(CadData(WWorkLine, 14), "◇") + 1)
            Else
                Textゾーン１補正床倍.Text = ""
                Textゾーン１補正種類.Text = ""
            End If

            ' Field 15 holds the zone 2 correction as "factor◇kind◇flag". A flag of "1" checks
            ' CheckBox3 and enables the zone 2 boxes and labels. Any other flag unchecks it and
            ' disables them, blanking all three boxes, including the distance filled from field
            ' 13. With two parts, or no ◇ at all, the box is checked and everything is enabled;
            ' with no ◇, factor and kind are blank.
            If InStr(CadData(WWorkLine, 15), "◇") > 0 Then
                Textゾーン２補正床倍.Text = Strings.Left(CadData(WWorkLine, 15), InStr(CadData(WWorkLine, 15), "◇") - 1)
                BACK = Mid(CadData(WWorkLine, 15), InStr(CadData(WWorkLine, 15), "◇") + 1)
                If InStr(BACK, "◇") > 0 Then
                    Textゾーン２補正種類.Text = Strings.Left(BACK, InStr(BACK, "◇") - 1)
                    BACK = Mid(BACK, InStr(BACK, "◇") + 1)
                    If BACK = "1" Then
                        CheckBox3.Checked = True
                        Textゾーン２補正距離.Enabled = True
                        Textゾーン２補正床倍.Enabled = True
                        Textゾーン２補正種類.Enabled = True
                        Label67.Enabled = True
                        Label71.Enabled = True
                        Label72.Enabled = True
                    Else
                        CheckBox3.Checked = False
                        Textゾーン２補正距離.Text = ""
                        Textゾーン２補正床倍.Text = ""
                        Textゾーン２補正種類.Text = ""
                        Textゾーン２補正距離.Enabled = False
                        Textゾーン２補正床倍.Enabled = False
                        Textゾーン２補正種類.Enabled = False
                        Label67.Enabled = False
                        Label71.Enabled = False
                        Label72.Enabled = False
                    End If
                Else
                    Textゾーン２補正種類.Text = BACK : CheckBox3.Checked = True
                    Textゾーン２補正距離.Enabled = True
                    Textゾーン２補正床倍.Enabled = True
                    Textゾーン２補正種類.Enabled = True
                    Label67.Enabled = True
                    Label71.Enabled = True
                    Label72.Enabled = True
                End If
            Else
                Textゾーン２補正床倍.Text = ""
                Textゾーン２補正種類.Text = ""
                CheckBox3.Checked = True
                Textゾーン２補正距離.Enabled = True
                Textゾーン２補正床倍.Enabled = True
                Textゾーン２補正種類.Enabled = True
                Label67.Enabled = True
                Label71.Enabled = True
                Label72.Enabled = True
            End If

            ' The zone area from field 10 is shown with two decimals. YukaKukakuKyori is called
            ' before X_Zahyo and Y_Zahyo are read below, and this method assigns neither array
            ' itself.
            Text区画面積.Text = Format(Val(CadData(WWorkLine, 10)), "0.00")
            Call YukaKukakuKyori()
            'CadData(WWorkLine, 6)=1の時、Ｙ方向間距離をＸ方向線方向距離として扱う=2のとき
            If CadData(WWorkLine, 6) = 1 Then
                ' Field 6 set to 1 treats the Y spacing as the distance between wall lines and X
                ' as the distance along them; 2 swaps the axes. Any other value leaves these
                ' labels, both distance labels and the editable distance box as they were.
                Label60.Text = "Ｙ方向　耐力壁線間距離 mm"
                Label61.Text = "Ｙ方向(6)補正壁線間距離mm"
                Label62.Text = "Ｘ方向　壁線方向距離 mm"
                Label63.Text = "Ｘ方向(7)補正壁方向距離mm"
                Label68.Text = "Ｘ方向(16)補正壁方向距離mm"
                Label67.Text = "Ｘ方向(20)補正壁方向距離mm"
                Label69.Text = "Ｘ方向(15)補正床倍率"
                Label71.Text = "Ｘ方向(19)補正床倍率"
                Label70.Text = "Ｘ方向(14)補正種類"
                Label72.Text = "Ｘ方向(18)補正種類"
                ' The gap between wall lines is the absolute difference of the first two Y
                ' coordinates, written into the label as text.
                Label区画線間距離.Text = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1))
                ' Each side length along the wall is one span, plus a second span when points 4
                ' and 5 (or 6 and 7) differ. Label最短距離 receives the larger of the two sides.
                ' Example: spans of 3640 and 2730 + 910 = 3640 tie, and X_L(0) is kept, because
                ' X_L(1) is chosen only when strictly larger.
                If X_Zahyo(4) = X_Zahyo(5) Then
                    X_L(0) = Math.Abs(X_Zahyo(0) - X_Zahyo(1))
                Else
                    X_L(0) = Math.Abs(X_Zahyo(0) - X_Zahyo(1)) + Math.Abs(X_Zahyo(4) - X_Zahyo(5))
                End If
                If X_Zahyo(6) = X_Zahyo(7) Then
                    X_L(1) = Math.Abs(X_Zahyo(2) - X_Zahyo(3))
                Else
                    X_L(1) = Math.Abs(X_Zahyo(2) - X_Zahyo(3)) + Math.Abs(X_Zahyo(6) - X_Zahyo(7))
                End If
                If X_L(0) < X_L(1) Then Label最短距離.Text = X_L(1) Else Label最短距離.Text = X_L(0)
                Radio壁線方向基点1.Text = "左" : Radio壁線方向基点2.Text = "右"
                ' The along-wall distance is copied into Text壁線方向距離変更, so any change the user
                ' types starts from the computed value.
                Text壁線方向距離変更.Text = Label最短距離.Text
            ElseIf CadData(WWorkLine, 6) = 2 Then
                Label60.Text = "Ｘ方向　耐力壁線間距離 mm"
                Label61.Text = "Ｘ方向(6)補正壁線間距離mm"
                Label62.Text = "Ｙ方向　壁線方向距離 mm"
                Label63.Text = "Ｙ方向(7)補正壁方向距離mm"
                Label68.Text = "Ｙ方向(16)補正壁方向距離mm"
                Label67.Text = "Ｙ方向(20)補正壁方向距離mm"
                Label69.Text = "Ｙ方向(15)補正床倍率"
                Label71.Text = "Ｙ方向(19)補正床倍率"
                Label70.Text = "Ｙ方向(14)補正種類"
                Label72.Text = "Ｙ方向(18)補正種類"
                ' Same computation with the axes swapped: the X difference gives the gap between
                ' wall lines, and the Y spans give the lengths along them.
                Label区画線間距離.Text = Math.Abs(X_Zahyo(0) - X_Zahyo(1))
                If Y_Zahyo(4) = Y_Zahyo(5) Then
                    Y_L(0) = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1))
                Else
                    Y_L(0) = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1)) + Math.Abs(Y_Zahyo(4) - Y_Zahyo(5))
                End If
                If Y_Zahyo(6) = Y_Zahyo(7) Then
                    Y_L(1) = Math.Abs(Y_Zahyo(2) - Y_Zahyo(3))
                Else
                    Y_L(1) = Math.Abs(Y_Zahyo(2) - Y_Zahyo(3)) + Math.Abs(Y_Zahyo(6) - Y_Zahyo(7))
                End If
                If Y_L(0) < Y_L(1) Then Label最短距離.Text = Y_L(1) Else Label最短距離.Text = Y_L(0)
                Radio壁線方向基点1.Text = "上" : Radio壁線方向基点2.Text = "下"
                Text壁線方向距離変更.Text = Label最短距離.Text
            End If
            ' BACK is reloaded from field 12 because the parsing of fields 13 and 15 above
            ' replaced it. An empty or "0" field then runs ZoonCount1, and anything else runs
            ' Button呼出結果.
            BACK = CadData(WWorkLine, 12)

            If BACK = "0" Or BACK = "" Then Call ZoonCount1() Else Call Button呼出結果()

            ' Radio壁線方向基点1 starts checked and tinted light cyan (192, 255, 255), and focus moves
            ' into Group床区画.
            Radio壁線方向基点1.Checked = True
            Radio壁線方向基点1.BackColor = Drawing.Color.FromArgb(192, 255, 255)
            Group床区画.Select()

        ElseIf WorkSentakuSyile = 9 Then
            '''''''''''''''''''''''面材種類
            If KoFormSettei(7, 0) = 0 Then
                ' Mode 9 uses row 7 of KoFormSettei for its saved position.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(7, 0)
            End If
            If KoFormSettei(7, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(7, 1)
            End If
            If WorkStyle = 112 Then
                ' WorkStyle 112 gets a compact 281 by 270 layout. The panel, wall-type and factor
                ' groups are shown, with ListBox8 10 pixels below Button終了.
                Width = 281 : Height = 270

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(7, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(7, 1) = 0 : Top = maincad.Top + 30
                End If

                Button設定.Left = 20
                Button設定.Top = 114 '準
                Button終了.Left = 20
                Button終了.Top = 145  '準
                ListBox8.Visible = True
                ListBox8.Left = 20 : ListBox8.Top = Button終了.Top + Button終了.Height + 10
                Group面材種類.Visible = True '準
                Group壁種類.Visible = True    '準
                Group性能壁倍率.Visible = True '準
                Group面材種類.Left = 6 : Group面材種類.Top = 6  '準
                Group壁種類.Left = 136 : Group壁種類.Top = 6   '準
                Group性能壁倍率.Left = 136 : Group性能壁倍率.Top = 131
                ' Field 10 minus 1 selects RadioButton準壁1 to 6, for field 10 from 1 to 6. Field 9
                ' minus 1 selects one of the five Radio性能壁 buttons, for field 9 from 1 to 5. Other
                ' values select nothing.
                If CadData(WWorkLine, 10) - 1 = 0 Then RadioButton準壁1.Checked = True
                If CadData(WWorkLine, 10) - 1 = 1 Then RadioButton準壁2.Checked = True
                If CadData(WWorkLine, 10) - 1 = 2 Then RadioButton準壁3.Checked = True
                If CadData(WWorkLine, 10) - 1 = 3 Then RadioButton準壁4.Checked = True
                If CadData(WWorkLine, 10) - 1 = 4 Then RadioButton準壁5.Checked = True
                If CadData(WWorkLine, 10) - 1 = 5 Then RadioButton準壁6.Checked = True
                If CadData(WWorkLine, 9) - 1 = 0 Then Radio性能壁準耐.Checked = True
                If CadData(WWorkLine, 9) - 1 = 1 Then Radio性能壁掃出.Checked = True
                If CadData(WWorkLine, 9) - 1 = 2 Then Radio性能壁腰大.Checked = True
                If CadData(WWorkLine, 9) - 1 = 3 Then Radio性能壁腰中.Checked = True
                If CadData(WWorkLine, 9) - 1 = 4 Then Radio性能壁小窓.Checked = True

                ' Label面材 shows MenZaiSeino for field 10 from 1 to 5, so 3 shows MenZaiSeino(2,
                ' 0). The codes 13, 14, 15, 23, 24 and 25 show a pair text whose digits name the
                ' two panels. Field 10 equal to 6 matches neither test, so the label keeps its
                ' text.
                If CadData(WWorkLine, 10) < 6 Then
                    Label面材.Text = MenZaiSeino(CadData(WWorkLine, 10) - 1, 0)
                ElseIf CadData(WWorkLine, 10) = 13 Then
                    Label面材.Text = "①+③"
                ElseIf CadData(WWorkLine, 10) = 14 Then
                    Label面材.Text = "①+④"
                ElseIf CadData(WWorkLine, 10) = 15 Then
                    Label面材.Text = "①+⑤"
                ElseIf CadData(WWorkLine, 10) = 23 Then
                    Label面材.Text = "②+③"
                ElseIf CadData(WWorkLine, 10) = 24 Then
                    Label面材.Text = "②+④"
                ElseIf CadData(WWorkLine, 10) = 25 Then
                    Label面材.Text = "②+⑤"
                End If

                ' The stored factor in field 5 is shown with at least one integer digit and two
                ' decimals.
                Label性能壁倍率.Text = Format(CadData(WWorkLine, 5), "#0.00") '倍率補正部追加
            Else

                ' Other WorkStyle values use a wide 502 by 310 layout, with the wall-type and
                ' factor groups in a third column at Left 356.
                Width = 502 : Height = 310

                If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                    KoFormSettei(7, 0) = 0 : Left = maincad.Left + 30
                    KoFormSettei(7, 1) = 0 : Top = maincad.Top + 30
                End If

                Button設定.Left = 98 : Button設定.Top = 184
                Button終了.Left = 269 : Button終了.Top = 184
                ListBox8.Visible = True
                ListBox8.Left = 98 : ListBox8.Top = Button設定.Top + Button設定.Height + 8

                Group基準点.Visible = True   '準
                Group大きさ.Visible = True   '準
                Group基準座標.Visible = True     '準
                Group壁種類.Visible = True    '準
                Group性能壁倍率.Visible = True '準
                Group面材種類.Visible = True '準
                Button計算.Visible = True    '準
                Group面材種類.Left = 6 : Group面材種類.Top = 97  '準
                Group壁種類.Top = 6 : Group壁種類.Left = 356   '準
                Group性能壁倍率.Top = 135 : Group性能壁倍率.Left = 356
                Text斜め軸長.Visible = True   '準
                Button2.Visible = True

                If WorkStyle <> 35 Then   '準
                    Radio基準ＬＵ.Visible = False : Radio基準ＬＭ.Visible = False
                    Radio基準ＬＤ.Visible = False : Radio基準ＣＵ.Visible = False
                    Radio基準ＣＭ.Visible = False : Radio基準ＣＤ.Visible = False
                    Radio基準ＲＵ.Visible = False : Radio基準ＲＭ.Visible = False
                    Radio基準ＲＤ.Visible = False

                    '多角形設定　追加
                    If WWxx1 = WWxx2 Then
                        Radio基準ＣＵ.Visible = True : Radio基準ＣＭ.Visible = True
                        Radio基準ＣＤ.Visible = True
                        If Kijunten <> 1 And Kijunten <> 2 Then Kijunten = 1
                    ElseIf WWyy1 = WWyy2 Then
                        Radio基準ＣＭ.Visible = True : Radio基準ＬＭ.Visible = True
                        Radio基準ＲＭ.Visible = True
                        If Kijunten <> 3 And Kijunten <> 4 Then Kijunten = 3
                    ElseIf WWyy1 < WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                            If Kijunten <> 5 And Kijunten <> 7 Then Kijunten = 5
                        Else
                            Radio基準ＬＵ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                            If Kijunten <> 6 And Kijunten <> 8 Then Kijunten = 6
                        End If
                    ElseIf WWyy1 > WWyy2 Then
                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                            If Kijunten <> 6 And Kijunten <> 8 Then Kijunten = 6
                        Else
                            Radio基準ＬＤ.Visible = True : Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                            If Kijunten <> 5 And Kijunten <> 7 Then Kijunten = 5
                        End If
                    End If

                    If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                    If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                    If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                    If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                    If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                    If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                    If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                    If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                    If Kijunten = 6 Then Radio基準ＲＤ.Checked = True

                    ' Radio性能壁準耐 is disabled when field 10 is below 3 or equal to 6.
                    If CadData(WWorkLine, 10) < 3 Or CadData(WWorkLine, 10) = 6 Then
                        Radio性能壁準耐.Enabled = False
                    End If
                    If CadData(WWorkLine, 10) - 1 = 0 Then RadioButton準壁1.Checked = True
                    If CadData(WWorkLine, 10) - 1 = 1 Then RadioButton準壁2.Checked = True
                    If CadData(WWorkLine, 10) - 1 = 2 Then RadioButton準壁3.Checked = True
                    If CadData(WWorkLine, 10) - 1 = 3 Then RadioButton準壁4.Checked = True
                    If CadData(WWorkLine, 10) - 1 = 4 Then RadioButton準壁5.Checked = True
                    If CadData(WWorkLine, 10) - 1 = 5 Then RadioButton準壁6.Checked = True

                    Label性能壁倍率.Text = Format(CadData(WWorkLine, 5), "0.00") '倍率補正部追加
                Else
                    ' Numeric entry raises only the height to 355. The bounds check above ran with
                    ' the earlier height of 310.
                    Height = 355

                    Button設定.Top = 231 '準
                    Button終了.Top = 231  '準
                    ListBox8.Visible = True
                    ListBox8.Top = Button設定.Top + Button設定.Height + 8

                    Group回転.Visible = True
                    Group回転.Left = 6 : Group回転.Top = 184

                    Text = "準耐力壁数値入力"
                    Panel1.Visible = True

                    '軸組モードの数値入力用
                    Button設定.Text = "入　　力"
                    Group基準座標.Text = "オフセット(mm)"
                    WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 0
                    ' Numeric entry always starts from RadioButton準壁3 and Radio性能壁準耐, not from a
                    ' stored row.
                    RadioButton準壁3.Checked = True
                    Radio性能壁準耐.Checked = True
                    TextＸ座標オフセット.Visible = False : TextＹ座標オフセット.Visible = False

                    '壁量入力データより設定
                    If SutiNyurokuData(0) = 0 Then RadioButtonＸ方向.Checked = True
                    If SutiNyurokuData(0) = 1 Then RadioButtonＹ方向.Checked = True

                    ' Direction, lengths and steps come from SutiNyurokuData exactly as in the
                    ' mode 1 numeric entry, including the twice-GRID default for a zero length.
                    If SutiNyurokuData(3) = 0 Then
                        TextＸ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＸ方向長.Text = Format(SutiNyurokuData(3), "0.0")
                    End If
                    If SutiNyurokuData(4) = 0 Then
                        TextＹ方向長.Text = Format(GRID * 2, "0.0")
                    Else
                        TextＹ方向長.Text = Format(SutiNyurokuData(4), "0.0")
                    End If
                    TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                    TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")


                    Radio基準ＣＭ.Enabled = False : Radio基準ＣＭ.BackColor = Drawing.Color.DarkGray
                    Text回転角度.Text = HooiKaiten
                    ' Dfkijunten is reapplied only when it fits the chosen direction, as in mode
                    ' 1. リスト８２表示 runs after all of these settings.
                    If RadioButtonＸ方向.Checked = True Then
                        If Dfkijunten = 3 Or Dfkijunten = 4 Then
                            If Dfkijunten = 3 Then Radio基準ＬＭ.Checked = True
                            If Dfkijunten = 4 Then Radio基準ＲＭ.Checked = True
                        End If
                    ElseIf RadioButtonＹ方向.Checked = True Then
                        If Dfkijunten = 1 Or Dfkijunten = 2 Then
                            If Dfkijunten = 1 Then Radio基準ＣＵ.Checked = True
                            If Dfkijunten = 2 Then Radio基準ＣＤ.Checked = True
                        End If
                    End If
                    Call リスト８２表示()

                End If


            End If
        ElseIf WorkSentakuSyile = 10 Then
            '用途のタイプ
            If KoFormSettei(6, 0) = 0 Then
                ' Mode 10 uses row 6 of KoFormSettei and a 363 by 330 window, with Group用途 in the
                ' left column at Top 97.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(6, 0)
            End If
            If KoFormSettei(6, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(6, 1)
            End If

            Width = 363 : Height = 330

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(6, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(6, 1) = 0 : Top = maincad.Top + 30
            End If

            Button設定.Left = 56 : Button設定.Top = 261 '用

            Button終了.Left = 190 : Button終了.Top = 261 '用

            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True '用
            Button計算.Visible = True    '用
            Group用途.Visible = True     '用
            Group用途.Left = 6 : Group用途.Top = 97   '用
            Label面材.Enabled = False
            Text斜め軸長.Enabled = False
            Text斜め軸増減.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            If WorkStyle <> 35 Then   '用

                ' Work gets both endpoints before ZahyoSantei runs, as in mode 6.
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ZahyoSantei()
                ' Situmei equal to "1" checks Radio用途バルコニー. Any other text, empty included, checks
                ' Radio用途その他.
                If Situmei = "1" Then
                    Radio用途バルコニー.Checked = True
                Else
                    Radio用途その他.Checked = True
                End If
            Else
                ' Numeric entry enlarges the window to 419 by 375 after the bounds check. It
                ' always preselects Radio用途バルコニー and takes the lengths from SutiNyurokuData(12)
                ' and (13).
                Width = 419 : Height = 375
                Button設定.Top = 308 '用
                Button終了.Top = 308 '用

                Group回転.Visible = True
                Group回転.Left = 6 : Group回転.Top = 261
                Group帖数.Visible = True   '用
                Group帖数.Left = 354 : Group帖数.Top = 6   '用
                Text回転角度.Text = HooiKaiten
                Text = "性能表示専用床数値入力"
                Radio用途バルコニー.Checked = True
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 0
                TextＸ座標オフセット.Visible = False : TextＹ座標オフセット.Visible = False
                TextＸ方向長.Text = Format(SutiNyurokuData(12), "0.0")
                TextＹ方向長.Text = Format(SutiNyurokuData(13), "0.0")
                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")
                If TatamiMai = 0 Then Radio帖数直.Checked = True
                If TatamiMai = 1 Then Radio帖数05.Checked = True
                If TatamiMai = 2 Then Radio帖数1v.Checked = True
                If TatamiMai = 3 Then Radio帖数1h.Checked = True
                If TatamiMai = 4 Then Radio帖数2.Checked = True
                If TatamiMai = 5 Then Radio帖数3v.Checked = True
                If TatamiMai = 6 Then Radio帖数3h.Checked = True
                If TatamiMai = 7 Then Radio帖数45.Checked = True
                If TatamiMai = 8 Then Radio帖数6v.Checked = True
                If TatamiMai = 9 Then Radio帖数6h.Checked = True
                If TatamiMai = 10 Then Radio帖数8.Checked = True
                If TatamiMai = 11 Then Radio帖数10v.Checked = True
                If TatamiMai = 12 Then Radio帖数10h.Checked = True
                If TatamiMai = 13 Then Radio帖数125.Checked = True
            End If

            '多角形設定　追加
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True


        ElseIf WorkSentakuSyile = 11 Then
            If KoFormSettei(8, 0) = 0 Then
                ' Mode 11 uses row 8 of KoFormSettei and a 304 by 250 window, with Group水平構面 on
                ' the left and Group火打梁 on the right.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(8, 0)
            End If
            If KoFormSettei(8, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(8, 1)
            End If

            Width = 304 : Height = 250

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(8, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(8, 1) = 0 : Top = maincad.Top + 30
            End If

            Button設定.Left = 29
            Button終了.Left = 162
            Button設定.Top = 179 '水
            Button終了.Top = 179  '水

            Group火打梁.Visible = True   '
            Group火打梁.Left = 189 : Group火打梁.Top = 6
            Group水平構面.Visible = True     '
            Group水平構面.Left = 6 : Group水平構面.Top = 6
            Text火打Ｘオフセット.Text = "0.0"
            Text火打Ｙオフセット.Text = "0.0"
            If YukaBairituChk = False Then
                ' YukaBairituChk chooses between two tooltip sets for the panel buttons. When it
                ' is False, Radio面材０ also gets a tooltip and buttons 15 to 20 use pitch-based
                ' texts. When it is True, Radio面材０ gets none, buttons 15, 16, 19 and 20 use
                ' angle-based texts, and 17 and 18 refer back to 15 and 16.
                ToolTip1.SetToolTip(Radio面材０, "床倍率 = 0")
                ToolTip1.SetToolTip(Radio面材１, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材２, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材３, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材４, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材５, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材６, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材７, "構造用合板24mm以上" & vbCrLf & "根太なし直張り4周釘打ち" & vbCrLf & "N75@150以下")
                ToolTip1.SetToolTip(Radio面材８, "構造用合板24mm以上" & vbCrLf & "根太なし直張り川の字釘打ち" & vbCrLf & "N75@150以下")
                ToolTip1.SetToolTip(Radio面材９, "幅180杉板12mm以上" & vbCrLf & "根太@340以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１０, "幅180杉板12mm以上" & vbCrLf & "根太@340以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１１, "幅180杉板12mm以上" & vbCrLf & "根太@340以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１２, "幅180杉板12mm以上" & vbCrLf & "根太@500以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１３, "幅180杉板12mm以上" & vbCrLf & "根太@500以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１４, "幅180杉板12mm以上" & vbCrLf & "根太@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１５, "3寸勾配以下" & vbCrLf & "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１６, "5寸勾配以下" & vbCrLf & "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１７, "矩勾配以下" & vbCrLf & "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１８, "3寸勾配以下" & vbCrLf & "幅180杉板9mm以上" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１９, "5寸勾配以下" & vbCrLf & "幅180杉板9mm以上" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材２０, "矩勾配以下" & vbCrLf & "幅180杉板9mm以上" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
            Else
                ToolTip1.SetToolTip(Radio面材１, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材２, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材３, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@340以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材４, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材５, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材６, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" & vbCrLf & "根太@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材７, "構造用合板24mm以上" & vbCrLf & "根太なし直張り4周釘打ち" & vbCrLf & "N75@150以下")
                ToolTip1.SetToolTip(Radio面材８, "構造用合板24mm以上" & vbCrLf & "根太なし直張り川の字釘打ち" & vbCrLf & "N75@150以下")
                ToolTip1.SetToolTip(Radio面材９, "幅180杉板12mm以上" & vbCrLf & "根太@340以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１０, "幅180杉板12mm以上" & vbCrLf & "根太@340以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１１, "幅180杉板12mm以上" & vbCrLf & "根太@340以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１２, "幅180杉板12mm以上" & vbCrLf & "根太@500以下落し込み" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１３, "幅180杉板12mm以上" & vbCrLf & "根太@500以下半欠き" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１４, "幅180杉板12mm以上" & vbCrLf & "根太@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１５, "勾配30度以下" & vbCrLf & "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１６, "勾配45度以下" & vbCrLf & "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材１７, "１５＋軒・母屋・棟の上面の垂木間に垂木同等断面を載せ4本-N75斜め打ち")
                ToolTip1.SetToolTip(Radio面材１８, "１６＋軒・母屋・棟の上面の垂木間に垂木同等断面を載せ4本-N75斜め打ち")
                ToolTip1.SetToolTip(Radio面材１９, "勾配30度以下" & vbCrLf & "幅180杉板9mm以上" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
                ToolTip1.SetToolTip(Radio面材２０, "勾配45度以下" & vbCrLf & "幅180杉板9mm以上" & vbCrLf & "垂木@500以下転ばし" & vbCrLf & "N50@150以下")
            End If
            If YukaBairituChk = False Then
                ' With YukaBairituChk False, the three metal and three wooden buttons keep
                ' separate captions and tooltips. When it is True, the first three buttons get
                ' combined captions and tooltips, and Radio火打木１ to ３ are hidden.
                Radio火打金１.Text = "金1"
                Radio火打金２.Text = "金2"
                Radio火打金３.Text = "金3"
                Radio火打木１.Text = "木1"
                Radio火打木２.Text = "木2"
                Radio火打木３.Text = "木3"
                ToolTip1.SetToolTip(Radio火打金１, "火打金物ＨＢ" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打金２, "火打金物ＨＢ" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打金３, "火打金物ＨＢ" & vbCrLf & "梁背105以上")
                ToolTip1.SetToolTip(Radio火打木１, "木製火打90*90" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打木２, "木製火打90*90" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打木３, "木製火打90*90" & vbCrLf & "梁背105以上")
            Else
                Radio火打金１.Text = "火1"
                Radio火打金２.Text = "火2"
                Radio火打金３.Text = "火3"
                ToolTip1.SetToolTip(Radio火打金１, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打金２, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打金３, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背105以上")
                Radio火打木１.Visible = False
                Radio火打木２.Visible = False
                Radio火打木３.Visible = False
            End If
            ' Each of Radio面材４１ to ４５ maps to a row of TokuYukaSiyo (rows 0 to 4). An empty name,
            ' or a factor whose Val is 0, disables the button and clears its tooltip. Otherwise
            ' the tooltip shows the name and the factor with two decimals.
            If TokuYukaSiyo(0, 0) = "" Or Val(TokuYukaSiyo(0, 1)) = 0 Then
                Radio面材４１.Enabled = False
                ToolTip1.SetToolTip(Radio面材４１, "")
            Else
                ToolTip1.SetToolTip(Radio面材４１, TokuYukaSiyo(0, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(0, 1), "0.00"))
            End If
            If TokuYukaSiyo(1, 0) = "" Or Val(TokuYukaSiyo(1, 1)) = 0 Then
                Radio面材４２.Enabled = False
                ToolTip1.SetToolTip(Radio面材４２, "")
            Else
                ToolTip1.SetToolTip(Radio面材４２, TokuYukaSiyo(1, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(1, 1), "0.00"))
            End If
            If TokuYukaSiyo(2, 0) = "" Or Val(TokuYukaSiyo(2, 1)) = 0 Then
                Radio面材４３.Enabled = False
                ToolTip1.SetToolTip(Radio面材４３, "")
            Else
                ToolTip1.SetToolTip(Radio面材４３, TokuYukaSiyo(2, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(2, 1), "0.00"))
            End If
            If TokuYukaSiyo(3, 0) = "" Or Val(TokuYukaSiyo(3, 1)) = 0 Then
                Radio面材４４.Enabled = False
                ToolTip1.SetToolTip(Radio面材４４, "")
            Else
                ToolTip1.SetToolTip(Radio面材４４, TokuYukaSiyo(3, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(3, 1), "0.00"))
            End If
            If TokuYukaSiyo(4, 0) = "" Or Val(TokuYukaSiyo(4, 1)) = 0 Then
                Radio面材４５.Enabled = False
                ToolTip1.SetToolTip(Radio面材４５, "")
            Else
                ToolTip1.SetToolTip(Radio面材４５, TokuYukaSiyo(4, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(4, 1), "0.00"))
            End If
            ' Field 0 of the row picks the editable group: 12 enables only Group火打梁, and 13
            ' enables only Group水平構面. Other values leave both groups as they were.
            If CadData(WWorkLine, 0) = 12 Then '火打梁
                Group火打梁.Enabled = True
                Group水平構面.Enabled = False
            ElseIf CadData(WWorkLine, 0) = 13 Then '水平構面
                Group火打梁.Enabled = False
                Group水平構面.Enabled = True
            End If

            If WorkStyle = 112 Then
                ' WorkStyle 112 and ZokuseiHensyuChk = 1 are conversion modes. The caption and
                ' button text change, Group火打梁 is enabled, and GroupBox25 and Group水平構面 are
                ' disabled.
                Text = "火打属性エリア変換"
                Button設定.Text = "変　　換"
                ToolTip1.SetToolTip(Button設定, "変換する")
                Group火打梁.Enabled = True
                GroupBox25.Enabled = False
                Group水平構面.Enabled = False
            ElseIf ZokuseiHensyuChk = 1 Then
                Text = "火打属性一括変換"
                Button設定.Text = "変　　換"
                ToolTip1.SetToolTip(Button設定, "変換する")
                Group火打梁.Enabled = True
                GroupBox25.Enabled = False
                Group水平構面.Enabled = False
            End If
            If CadData(WWorkLine, 0) = 12 Then
                ' Preselection runs after the conversion block, so a row with field 0 equal to 13
                ' ends with Group火打梁 disabled even in a conversion mode. For field 0 equal to 12,
                ' field 9 from 0 to 5 checks Radio火打金１ to ３ and then Radio火打木１ to ３, even when
                ' those wooden buttons are hidden.
                Group水平構面.Enabled = False
                If CadData(WWorkLine, 9) = 0 Then Radio火打金１.Checked = True
                If CadData(WWorkLine, 9) = 1 Then Radio火打金２.Checked = True
                If CadData(WWorkLine, 9) = 2 Then Radio火打金３.Checked = True
                If CadData(WWorkLine, 9) = 3 Then Radio火打木１.Checked = True
                If CadData(WWorkLine, 9) = 4 Then Radio火打木２.Checked = True
                If CadData(WWorkLine, 9) = 5 Then Radio火打木３.Checked = True
            ElseIf CadData(WWorkLine, 0) = 13 Then
                Group火打梁.Enabled = False
                ' Field 10 minus 1 maps 0 to 19 onto Radio面材１ to ２０, 20 onto Radio面材０, and 21 to
                ' 25 onto Radio面材４１ to ４５. For example, field 10 of 22 gives 21 and checks
                ' Radio面材４１.
                If CadData(WWorkLine, 10) - 1 = 0 Then Radio面材１.Checked = True
                If CadData(WWorkLine, 10) - 1 = 1 Then Radio面材２.Checked = True
                If CadData(WWorkLine, 10) - 1 = 2 Then Radio面材３.Checked = True
                If CadData(WWorkLine, 10) - 1 = 3 Then Radio面材４.Checked = True
                If CadData(WWorkLine, 10) - 1 = 4 Then Radio面材５.Checked = True
                If CadData(WWorkLine, 10) - 1 = 5 Then Radio面材６.Checked = True
                If CadData(WWorkLine, 10) - 1 = 6 Then Radio面材７.Checked = True
                If CadData(WWorkLine, 10) - 1 = 7 Then Radio面材８.Checked = True
                If CadData(WWorkLine, 10) - 1 = 8 Then Radio面材９.Checked = True
                If CadData(WWorkLine, 10) - 1 = 9 Then Radio面材１０.Checked = True
                If CadData(WWorkLine, 10) - 1 = 10 Then Radio面材１１.Checked = True
                If CadData(WWorkLine, 10) - 1 = 11 Then Radio面材１２.Checked = True
                If CadData(WWorkLine, 10) - 1 = 12 Then Radio面材１３.Checked = True
                If CadData(WWorkLine, 10) - 1 = 13 Then Radio面材１４.Checked = True
                If CadData(WWorkLine, 10) - 1 = 14 Then Radio面材１５.Checked = True
                If CadData(WWorkLine, 10) - 1 = 15 Then Radio面材１６.Checked = True
                If CadData(WWorkLine, 10) - 1 = 16 Then Radio面材１７.Checked = True
                If CadData(WWorkLine, 10) - 1 = 17 Then Radio面材１８.Checked = True
                If CadData(WWorkLine, 10) - 1 = 18 Then Radio面材１９.Checked = True
                If CadData(WWorkLine, 10) - 1 = 19 Then Radio面材２０.Checked = True
                If CadData(WWorkLine, 10) - 1 = 20 Then Radio面材０.Checked = True
                If CadData(WWorkLine, 10) - 1 = 21 Then Radio面材４１.Checked = True
                If CadData(WWorkLine, 10) - 1 = 22 Then Radio面材４２.Checked = True
                If CadData(WWorkLine, 10) - 1 = 23 Then Radio面材４３.Checked = True
                If CadData(WWorkLine, 10) - 1 = 24 Then Radio面材４４.Checked = True
                If CadData(WWorkLine, 10) - 1 = 25 Then Radio面材４５.Checked = True
            End If
            ' WorkNO records the index of the row being edited in this mode.
            WorkNO = WWorkLine

        ElseIf WorkSentakuSyile = 12 Then
            If KoFormSettei(17, 0) = 0 Then
                ' Mode 12 uses row 17 of KoFormSettei and a 360 by 220 window. It shows only the
                ' reference-point, size and coordinate groups, with Panel1 hidden.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(17, 0)
            End If
            If KoFormSettei(17, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(17, 1)
            End If

            Width = 360 : Height = 220

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(17, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(17, 1) = 0 : Top = maincad.Top + 30
            End If

            Group基準点.Visible = True  '基礎
            Panel1.Visible = False  '基礎

            Group基準点.Top = 6 : Group基準点.Left = 6  '基礎
            Button計算.Visible = True  '基礎
            Group大きさ.Visible = True  '基礎
            Group大きさ.Top = 6 : Group大きさ.Left = 136   '基礎
            Group基準座標.Visible = True     '基礎
            Group基準座標.Top = 97 : Group基準座標.Left = 136  '基礎
            Button設定.Top = 115 : Button設定.Left = 19  '基礎
            Button終了.Top = 149 : Button終了.Left = 19 '基礎
        ElseIf WorkSentakuSyile = 13 Then
            If KoFormSettei(16, 0) = 0 Then
                ' Mode 13 uses row 16 of KoFormSettei and a 170 by 210 window, showing only
                ' Group布基礎仕様 and the two buttons.
                Left = maincad.Left + 30
            Else
                Left = KoFormSettei(16, 0)
            End If
            If KoFormSettei(16, 1) = 0 Then
                Top = maincad.Top + 30
            Else
                Top = KoFormSettei(16, 1)
            End If

            Width = 170 : Height = 210

            If HyojiGamenW < Width + Left Or HyojiGamenH < Height + Top Or Left < 0 Or Top < 0 Then
                KoFormSettei(16, 0) = 0 : Left = maincad.Left + 30
                KoFormSettei(16, 1) = 0 : Top = maincad.Top + 30
            End If

            Group布基礎仕様.Visible = True  '基礎
            Group布基礎仕様.Left = 6 : Group布基礎仕様.Top = 6  '基礎
            Button設定.Top = 115 : Button設定.Left = 34  '基礎
            Button終了.Top = 149 : Button終了.Left = 34 '基礎
            ' Button設定 and Button呼出 are enabled explicitly in this mode.
            Button設定.Enabled = True
            Button呼出.Enabled = True

            ' Kaidate 0 disables Radio布２階建以上. 壁長さ属性編集 runs last, after the layout of this mode is
            ' complete.
            If Kaidate = 0 Then Radio布２階建以上.Enabled = False
            '壁長さの説明

            壁長さ属性編集()
        End If

    End Sub


End Class
