' Menu and toolbar click handlers of the main CAD form, all working on shared form state such as
' the SinData grid table, the CadData rows, the origin offsets GentenIDOX/GentenIDOY and flags
' like HozonCHK. Several handlers disable the top menus and toolbar and then open a modeless form
' (SetugoKekka, zokuseihensyu1, HelpForm, Versionaa) or write a two-point move prompt to the
' status bar, returning without re-enabling anything. The origin handlers work as a pair: the
' automatic move computes offsets into GentenIDOX/GentenIDOY and calls GentenIDOALL, and
' 移動後前戻ToolStripMenuItem1_Click negates those same fields and calls GentenIDOALL again. Because of
' this, nothing may overwrite the offsets between a move and its reversal. The remaining help
' items only show fixed message boxes.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    'ＣＡＤ作成メイン
    ''' <summary>
    ''' Word1 and Word2 keep the two status bar texts that the two-point move prompt overwrites.
    ''' </summary>
    Private Word1 As String
    Private Word2 As String

    Private Sub 接合金物再計算ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接合金物再計算ToolStripMenuItem.Click

        ' When Check枠組壁工法 is checked the handler returns at once, before any SinData lookup or
        ' menu change.
        If Check枠組壁工法.Checked = True Then Exit Sub

        Dim i As Integer
        Dim j As Integer
        '１番目のＹ方向通り芯の芯座標読込
        For i = 1 To SinCount
            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                YTori = SinData(i, 9)
                GoTo G_Y_END
            End If
        Next
        GoTo G_Error
G_Y_END:
        '１番目のＸ方向通り芯の芯座標読込
        For j = 1 To SinCount
            If SinData(j, 0) = 1 And SinData(j, 7) = 2 Then
                XTori = SinData(j, 9)
                GoTo G_X_END
            End If
        Next
' Reached either by the explicit jump after the Y scan or by falling out of the X scan. The Exit
' Sub keeps execution from running on into G_X_END.
G_Error:
        MessageBox.Show("通り芯が、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
G_X_END:

        ' When SetugoKekkaKeisanCHK is set, it is cleared and KanaHyojiCHK becomes 3. The three 金物
        ' display items and 金物数量一覧 are also unchecked and disabled, and no code here turns them
        ' back on.
        If SetugoKekkaKeisanCHK = True Then
            SetugoKekkaKeisanCHK = False
            KanaHyojiCHK = 3
            金物平面表示ToolStripMenuItem.Checked = False
            金物Ｎ値平面表示ToolStripMenuItem.Checked = False
            金物い平面表示無ToolStripMenuItem.Checked = False
            '金物表示
            金物平面表示ToolStripMenuItem.Enabled = False
            金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
            金物い平面表示無ToolStripMenuItem.Enabled = False

            金物数量一覧ToolStripMenuItem.Enabled = False

        End If

        'operate
        ファイルToolStripMenuItem.Enabled = False

        読込履歴ToolStripMenuItem.Enabled = False

        編集ToolStripMenuItem.Enabled = False

        通り芯編集ToolStripMenuItem.Enabled = False

        表示ToolStripMenuItem.Enabled = False

        印刷ToolStripMenuItem.Enabled = False

        ツールToolStripMenuItem.Enabled = False

        環境設定ToolStripMenuItem.Enabled = False

        ヘルプToolStripMenuItem.Enabled = False

        ' The toolbar and 接合金物一覧 button join the disabled menus, and DXF_HyojiChk is cleared.
        ' SetugoKekka is then shown modelessly, so this handler returns at once and restores none
        ' of these controls.
        ToolStrip1.Enabled = False
        Button接合金物一覧.Enabled = False
        DXF_HyojiChk = False
        SetugoKekka.Show()

    End Sub
    '新規作成
    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規作成.Click, 新規作成ToolStripMenuItem.Click
        ' Nothing happens while HojoHensyu is positive. When Sankozu is 100 and SankoFormChk is
        ' set, SankozuSansyo is closed before the drawing is reset.
        If HojoHensyu > 0 Then Exit Sub
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()

        End If

        ListBox8.Visible = False
        ' Timer2 stays off while FileName is cleared and 新規作成操作 runs, and is restarted afterwards
        ' only if JidoHozonChk is set. TimerHozonChk and HozonTime are reset in either case.
        Timer2.Enabled = False

        FileName = ""
        新規作成操作()


        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        ' Focus is left on Panel設計概要 once the reset is done.
        Panel設計概要.Select()
    End Sub
    'Q&A
    Private Sub ヘルプToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem1.Click
        ' The main form is disabled and HelpForm is opened modelessly, so the main form stays
        ' unusable after this returns until something enables it again.
        Me.Enabled = False

        HelpForm.Show()
    End Sub
    '小屋裏物置の関係法令
    Private Sub 小屋裏物置の関係法令ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 小屋裏物置の関係法令ToolStripMenuItem.Click
        ' The text is fixed; each vbCr sets a line break in the message box layout.
        MessageBox.Show("「施行令第４６条第４項抜粋」" & vbCr &
                     vbCr &
                     "・・その階の床面積（その階又は上の階の小屋裏、天井裏その他" & vbCr &
                 "これらに類する部分に物置等を設ける場合にあっては、当該物置等の" & vbCr &
                 "床面積及び高さに応じて国土交通大臣が定める面積をその階の床面積" & vbCr &
                 "に加えた面積）・・" & vbCr &
                 vbCr &
                 "よって、１階の床面積に、１階の小屋裏物置面積と２階の小屋裏物置" & vbCr &
                 "面積及びその上の小屋裏物置面積を加算します。" & vbCr &
                 "２・３階も同じように加算します。" & vbCr &
                 vbCr &
                 vbCr &
                 "「平１２建告第１３５１号抜粋」" & vbCr &
                 vbCr &
                 "木造の建築物に物置等を設ける場合に階の床面積に加える面積は、" & vbCr &
                 "次の式によって計算した値とする。" & vbCr &
                 "ただし、当該物置等の水平投影面積がその存する階の床面積の" & vbCr &
                 "1/8以下である場合は、零とすることができる。" & vbCr &
                 vbCr &
                 "ａ＝（ｈ/2.1）×Ａ" & vbCr &
                    vbCr & "　　ａ：階の床面積に加える面積" & vbCr &
                 "　　ｈ：当該物置等の内法高さの平均値" & vbCr &
                 "　　　　（ただし、同一階に物置等を複数個設ける場合にあっては、" & vbCr &
                 "　　　　　それぞれのｈのうち最大の値をとるものとする）" & vbCr &
                 "　　Ａ：当該物置等の水平投影面積" & vbCr &
                 vbCr &
                 "法令の解釈については、関係検査機関等に確認すること。",
                 "小屋裏物置の関係法令", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 柱金物補正１階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 柱金物補正１階ToolStripMenuItem.Click
        ' Another fixed text box with no effect on data or menus.
        MessageBox.Show("「２階建ての１階部分の柱については、" & vbCr &
                     "その直上にある２階部分の柱の引張力を" & vbCr &
                     "土台又は基礎へと伝達する必要があるため、" & vbCr &
                     "２階部分の柱の仕口の仕様と同等以上の" & vbCr &
                     "仕様とする必要がある。」" & vbCr &
                     vbCr &
                      "２０１５年版「建築物の構造関係技術基準解説書」" & vbCr &
                      "１２７頁１０行あたり参照" & vbCr &
                     vbCr &
                     "よって、２階が不利な場合は、＊付の符号で表示し、" & vbCr &
                     "１階のＮ値は表示しません。",
                     "１階柱金物補正", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '静岡県　係数説明
    Private Sub 静岡県特有ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 静岡県特有ToolStripMenuItem.Click
        MessageBox.Show("静岡県の物件で使用する場合、" & vbCr &
                     "「地震地域係数」「真の耐震性能ばらつき」" & vbCr &
                     "の係数が必要となります。" & vbCr &
                     vbCr &
                      "環境設定" & vbCr &
                      "「重心その他係数」下段「静岡県の壁量・・・」の" & vbCr &
                      "「地震地域係数」「真の耐震性能ばらつき」" & vbCr &
                     "にチェックして、係数を入力します。",
                     "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 軸組と一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 軸組と一覧ToolStripMenuItem.Click
        MessageBox.Show("軸組図の金物と接合金物一覧表の内容が違う場合" & vbCr &
                     vbCr &
                     "一方向の軸組計算では、その方向の値しか表示され" & vbCr &
                     "ません。" & vbCr &
                     vbCr &
                      "一覧表では、Ｘ・Ｙ及び斜め軸の軸組計算の結果で、" & vbCr &
                      "不利な内容を表示します。" & vbCr &
                     vbCr &
                     "よって、一方向の軸組に表示される金物と違っている" & vbCr &
                     "場合が有りますが、別方向の軸組でその内容が確認" & vbCr &
                     "できます。",
                     "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 起動不具合ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 起動不具合ToolStripMenuItem.Click
        MessageBox.Show("・起動時に、今までと違う画面や、読込・保存ができない等、" & vbCr &
                     "　不具合を感じ場合" & vbCr &
                     "・環境設定の内容で、変更できないような内容になった場合" & vbCr &
                     vbCr &
                      "「ファイル」「環境設定削除」より、現在の環境設定を削除し" & vbCr &
                     "て、起動し直すと、デフォルトに戻りますが、それまで設定し" & vbCr &
                     "た内容は、なくなりますので、再度、設定が必要となります。" & vbCr &
                     vbCr &
                     "この現象が出る場合は、ＨＤＤに不具合が生じているかもし" & vbCr &
                     "れませんので、スキャンディスク等を考慮された方が、" & vbCr &
                     "良いかもしれません。",
                     "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 赤枠異常ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 赤枠異常ToolStripMenuItem.Click
        ' Fixed advice text only; no setting is changed here.
        MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & vbCr &
                     "床・壁等の入力で、マウスの指示が予定外に表示されます。" & vbCr &
                     vbCr &
                     "「環境設定」「グリッド・画面」「Windows画面表示」で" & vbCr &
                     "変更すると、予定の位置に表示されます。" & vbCr &
                     "ディスプレイの種類により、この補正ができない場合もあります。" & vbCr &
                     vbCr &
                     "その他のWindowsでは、有効でないと思われます。",
                                  "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '免責
    Private Sub 免責ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 免責ToolStripMenuItem.Click
        MessageBox.Show("このプログラムを使って生じた金銭的なトラブルまでは" & vbCr &
                     "関知しませんのでご了承下さい。" & vbCr &
                     vbCr &
                     "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & vbCr &
                     "自体が動かなくなったり、その他のプログラムが動かなく" & vbCr &
                     "なっても、当方には責任はありませんので、" & vbCr &
                     "各自で修復して下さい。" & vbCr &
                     vbCr &
                     "当方の責任は、プログラム上のバグの修正のみ" & vbCr &
                     "とさせていただきます。",
                                                     "プログラム使用上の免責", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    'バージョン情報
    Private Sub バージョン情報ToolStripMenuItem_Click( _
                        ByVal sender As System.Object,
                        ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' Follows the same pattern as the help item: the main form is disabled and Versionaa is
        ' shown modelessly.
        Me.Enabled = False
        Versionaa.Show()
    End Sub

    '１つ前へ戻す
    Private Sub 戻るToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るToolStripMenuItem.Click
        前に戻る()
    End Sub

    ''' <summary>
    ''' 属性編集 is turned off first, then TansenSentakuKaijo and GamenSaihyoji run. Only after the
    ''' redraw are drawFlag, TansenSakujoChk and EriaSerchChk cleared.
    ''' </summary>
    Private Sub 選択解除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択解除ToolStripMenuItem.Click
        属性編集ToolStripMenuItem.Enabled = False
        TansenSentakuKaijo()
        GamenSaihyoji()
        drawFlag = False
        TansenSakujoChk = False
        EriaSerchChk = False

    End Sub
    '属性参照
    Private Sub 属性編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性編集ToolStripMenuItem.Click
        属性編集()
    End Sub

    Private Sub 原点移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全ＤＡＴＡToolStripMenuItem.Click, 表示階ToolStripMenuItem.Click

        ' sender.tag is read late-bound, and Tag 1 and 2 branches differ only in GenTenIDO_AllCHK
        ' (True for 1, False for 2). Any other Tag skips both branches but still disables 戻る.
        Select Case sender.tag
            Case 1
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' DoEvents processes pending window messages between disabling the menus and
                ' locking the panels, board and toolbar.
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = True
                FromZokuseiHensyu1 = 1
                ' GenTenSousaX/Y are zeroed and FromZokuseiHensyu1 is set to 1 before
                ' zokuseihensyu1 is shown modelessly.
                GenTenSousaX = 0 : GenTenSousaY = 0
                zokuseihensyu1.Show()
            Case 2
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = False
                FromZokuseiHensyu1 = 1
                GenTenSousaX = 0 : GenTenSousaY = 0
                zokuseihensyu1.Show()
        End Select
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    Private Sub データ２点移動ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全ＤＡＴＡ２ToolStripMenuItem1.Click, 表示階２ToolStripMenuItem.Click


        ' Uses the same Tag 1/2 split as the origin move, again differing only in
        ' GenTenIDO_AllCHK. Unlike that handler, ヘルプ, Panel入力状態, main_bord and ToolStrip1 as a
        ' whole stay enabled, and only the listed toolbar buttons are disabled.
        Select Case sender.tag
            Case 1 '２点全オブジェクト移動
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False
                ToolStrip開く.Enabled = False
                ToolStrip保存.Enabled = False
                ToolStrip印刷.Enabled = False
                ToolStrip概要.Enabled = False
                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = True
                ' DXF_IdoChk is set and drawFlag cleared before the status prompt is written.
                DXF_IdoChk = True
                drawFlag = False
                ' The current status texts are copied into Word1 and Word2 before the prompt
                ' replaces them.
                Word1 = ToolStripStatusLabel1.Text
                Word2 = ToolStripStatusLabel2.Text
                ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                ToolStripStatusLabel2.Text = "２点移動"
            Case 2 '２点表示階オブジェクト移動
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False
                ToolStrip開く.Enabled = False
                ToolStrip保存.Enabled = False
                ToolStrip印刷.Enabled = False
                ToolStrip概要.Enabled = False
                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
                GenTenSousaCHK = False
                GenTenIDO_AllCHK = False
                DXF_IdoChk = True
                drawFlag = False
                Word1 = ToolStripStatusLabel1.Text
                Word2 = ToolStripStatusLabel2.Text
                ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                ToolStripStatusLabel2.Text = "２点移動"
        End Select
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
    '１階のデータの中心点を求め、
    'そのグリッド交点に最も近い点に原点を移動する
    Private Sub 原点自動移動するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原点自動移動するToolStripMenuItem.Click
        Dim Chx As Single
        Dim ChY As Single
        Chx = 0 : ChY = 0

        If MessageBox.Show("原点を、１階の中心点に近いグリッド" & vbCr &
                     "交点に移動します。" & vbCr &
                     vbCr &
                     "移動距離は、グリッド×２を基本とし、" & vbCr &
                     "その倍数の距離となります。" & vbCr &
                     "例：455×2 = 910" & vbCr &
                     vbCr &
                     "これは、グリッドを利用して書かれた" & vbCr &
                     "ＤＡＴＡで有効です。" & vbCr &
                     vbCr &
                     "よろしいですか？" & vbCr &
                     vbCr &
                     "",
                     "原点移動確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The floor 1 center is taken as the midpoint of index 1 of the MaxWidth arrays. For
        ' example, X1 = -3000 and X2 = 7000 give Chx = 2000.
        Chx = (MaxWidthX2(1) + MaxWidthX1(1)) / 2
        ChY = (MaxWidthY2(1) + MaxWidthY1(1)) / 2
        ' The step is GRID * 2. If both center coordinates are within one step of 0, nothing
        ' moves. If only one is, a notice is shown and just that axis keeps a zero offset below.
        If Math.Abs(Chx) < GRID * 2 And Math.Abs(ChY) < GRID * 2 Then
            MessageBox.Show("１階の中心点と原点の差が、" & vbCr &
                         "両方向とも、" & GRID * 2 & "mm未満なので" & vbCr &
                         "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Math.Abs(Chx) < GRID * 2 Then
            MessageBox.Show("１階の中心点と原点の差で、" & vbCr &
                         "Ｘ方向は、" & GRID * 2 & "mm未満なので" & vbCr &
                         "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Math.Abs(ChY) < GRID * 2 Then
            MessageBox.Show("１階の中心点と原点の差で、" & vbCr &
                         "Ｙ方向は、" & GRID * 2 & "mm未満なので" & vbCr &
                         "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GentenIDOX = 0 : GentenIDOY = 0
        ' Rounds Chx / step half away from zero with Fix, then negates, so the shift is the
        ' nearest whole step toward the origin. With GRID = 455: Chx = 2000 gives 2.198 + 0.5, Fix
        ' 2, offset -1820; Chx = -1500 gives -1.648 - 0.5, Fix -2, offset 1820.
        If Math.Abs(Chx) >= GRID * 2 Then
            If Chx < 0 Then
                GentenIDOX = Fix((Chx / (GRID * 2)) - 0.5) * -(GRID * 2)
            Else
                GentenIDOX = Fix((Chx / (GRID * 2)) + 0.5) * -(GRID * 2)
            End If
        End If
        ' Y uses the same rounding. For example, ChY = 1000 with GRID = 455 gives Fix(1.599) = 1,
        ' offset -910.
        If Math.Abs(ChY) >= GRID * 2 Then
            If ChY < 0 Then
                GentenIDOY = Fix((ChY / (GRID * 2)) - 0.5) * -(GRID * 2)
            Else
                GentenIDOY = Fix((ChY / (GRID * 2)) + 0.5) * -(GRID * 2)
            End If
        End If
        ' HozonCHK and GenTenIDO_AllCHK are set so they are already in place when GentenIDOALL is
        ' called with the new offsets.
        HozonCHK = True
        GenTenIDO_AllCHK = True
        GentenIDOALL()
        ' After the redraw, 前に戻す３ is enabled and both 戻る controls are disabled. That leaves the
        ' offset reversal in 移動後前戻ToolStripMenuItem1_Click as the way back.
        GamenSaihyoji()
        前に戻す３ToolStripMenuItem.Enabled = True
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    Private Sub 移動後前戻ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 前に戻すToolStripMenuItem.Click, 前に戻す２ToolStripMenuItem.Click, 前に戻す３ToolStripMenuItem.Click
        ' Tags 10, 11 and 12 run the same reversal: GentenIDOX/Y are negated in place and
        ' GentenIDOALL is called again, so only the most recent offsets held in those fields are
        ' reversed. Only the clicked item is disabled, and afterwards the fields hold the negated
        ' values.
        Select Case sender.tag
            Case 10
                GentenIDOX = -GentenIDOX : GentenIDOY = -GentenIDOY
                GentenIDOALL()
                GamenSaihyoji()
                前に戻すToolStripMenuItem.Enabled = False
            Case 11
                GentenIDOX = -GentenIDOX : GentenIDOY = -GentenIDOY
                GentenIDOALL()
                GamenSaihyoji()
                前に戻す２ToolStripMenuItem.Enabled = False
            Case 12
                GentenIDOX = -GentenIDOX : GentenIDOY = -GentenIDOY
                GentenIDOALL()
                GamenSaihyoji()
                前に戻す３ToolStripMenuItem.Enabled = False
        End Select
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    Private Sub 補助線全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線全削除ToolStripMenuItem.Click
        ' The confirmation comes before the empty check, so with LineCount = 0 the user is asked
        ' and then nothing changes.
        If MessageBox.Show("この階の、補助線を、全て削除します。" & vbCr &
                     vbCr &
                     "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If LineCount = 0 Then Exit Sub

        Dim i As Integer
        Dim j As Integer
        ' Covers rows 0 to LineCount inclusive. Each row with column 0 = 1 on the current Kaisu
        ' (column 8) has columns 0 to 15 zeroed, and a zeroed column 0 no longer matches the type
        ' test.
        For i = 0 To LineCount
            If CadData(i, 0) = 1 And CadData(i, 8) = Kaisu Then
                For j = 0 To 15
                    CadData(i, j) = 0
                Next
            End If
        Next
        ' HozonCHK is set, then DataSeiri and GamenSaihyoji run on the zeroed rows, and both 戻る
        ' controls are disabled.
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

End Class
