' Handles the view-menu clicks of the main form. Most handlers flip a menu item's Checked state,
' keep related radio buttons, panels and shared flags in step with it (WorkSentakuSyile,
' KabeSiyoHyoji, KanaHyojiCHK, GRIDONCHK and others), then call GamenSaihyoji or GamenSaiHyoji2 to
' redraw. Handlers that open another form (SetugoKekka, SankozuSansyo, kankyo) share one sequence.
' They first set a selector such as Sankozu or KekkaFormChk, then disable the nine top-level
' menus, run Application.DoEvents, disable the input panels, ToolStrip1 and main_bord, and finally
' call Show. Nothing in these handlers re-enables those controls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Three mutually exclusive menu items share this handler and are told apart by the late-bound
    ''' sender.tag (Option Strict Off). A tag of 1, 2 or 3 checks one item and unchecks the other
    ''' two; any other tag changes nothing.
    ''' </summary>
    Private Sub 通り芯表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 環境設定内容ToolStripMenuItem.Click, 任意軸名ToolStripMenuItem.Click, デフォルトToolStripMenuItem.Click
        Select Case sender.tag
            Case 1
                環境設定内容ToolStripMenuItem.Checked = True
                任意軸名ToolStripMenuItem.Checked = False
                デフォルトToolStripMenuItem.Checked = False

                ' Group原点 is shown for tags 1 and 3 and hidden for tag 2, but only when
                ' WorkSentakuSyile is 2; in other modes its visibility is left as it was.
                If WorkSentakuSyile = 2 Then
                    Group原点.Visible = True
                End If

                ' The redraw routine depends on JikuHyoji: 0 uses GamenSaihyoji, 1 or 2 uses
                ' GamenSaiHyoji2, and any other value skips the redraw although the check marks
                ' have already changed.
                If JikuHyoji = 0 Then
                    GamenSaihyoji()
                ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                    GamenSaiHyoji2()
                End If
            Case 2
                環境設定内容ToolStripMenuItem.Checked = False
                任意軸名ToolStripMenuItem.Checked = True
                デフォルトToolStripMenuItem.Checked = False

                If WorkSentakuSyile = 2 Then
                    Group原点.Visible = False
                End If

                If JikuHyoji = 0 Then
                    GamenSaihyoji()
                ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                    GamenSaiHyoji2()
                End If
            Case 3
                環境設定内容ToolStripMenuItem.Checked = False
                任意軸名ToolStripMenuItem.Checked = False
                デフォルトToolStripMenuItem.Checked = True

                If WorkSentakuSyile = 2 Then
                    Group原点.Visible = True
                End If

                If JikuHyoji = 0 Then
                    GamenSaihyoji()
                ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                    GamenSaiHyoji2()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Turning the item on enables both radio buttons unconditionally. Turning it off sets them by
    ''' mode: RadioButton補助線 stays enabled only for WorkSentakuSyile 2 or 7, and RadioButton三角編集 is
    ''' disabled for 3, 4 or 6. For example, mode 3 disables both, and mode 7 leaves both enabled.
    ''' </summary>
    Private Sub 補助線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 補助線表示ToolStripMenuItem.Click
        If 補助線表示ToolStripMenuItem.Checked = True Then
            補助線表示ToolStripMenuItem.Checked = False
            If WorkSentakuSyile = 2 Or WorkSentakuSyile = 7 Then
                RadioButton補助線.Enabled = True
            Else
                RadioButton補助線.Enabled = False
            End If

            If WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                RadioButton三角編集.Enabled = False
            Else
                RadioButton三角編集.Enabled = True
            End If
        Else
            補助線表示ToolStripMenuItem.Checked = True
            RadioButton補助線.Enabled = True
            RadioButton三角編集.Enabled = True
        End If
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' GRIDONCHK always ends with the same value as the menu check, and RadioButtonグリッド is enabled
    ''' exactly when the grid is on.
    ''' </summary>
    Private Sub グリッド表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles グリッド表示ToolStripMenuItem.Click

        If グリッド表示ToolStripMenuItem.Checked = True Then
            グリッド表示ToolStripMenuItem.Checked = False
            GRIDONCHK = False
            RadioButtonグリッド.Enabled = False
            ' If the grid radio button was selected when it gets disabled, the selection moves to
            ' RadioButtonフリー so that no disabled option stays selected.
            If RadioButtonグリッド.Checked = True Then
                RadioButtonフリー.Checked = True
            End If
        Else
            グリッド表示ToolStripMenuItem.Checked = True
            GRIDONCHK = True
            RadioButtonグリッド.Enabled = True
            ' Turning the grid on also selects grid mode, so the user does not have to pick it
            ' separately.
            RadioButtonグリッド.Checked = True
        End If
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' The check mark is the only state changed before the redraw. The same pattern is used by the
    ''' other plain toggles below.
    ''' </summary>
    Private Sub 部屋名表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 部屋名表示ToolStripMenuItem.Click
        If 部屋名表示ToolStripMenuItem.Checked = True Then
            部屋名表示ToolStripMenuItem.Checked = False
        Else
            部屋名表示ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()
    End Sub


    ''' <summary>
    ''' Tag 1 sets KabeSiyoHyoji to 0 and calls KabeSiyo2 before updating the check marks. Tag 2
    ''' sets it to 1 and calls KabeSiyo1 after updating them. The rest of the handlers test
    ''' KabeSiyoHyoji to know which routine applies.
    ''' </summary>
    Private Sub 壁表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 標準壁表示ToolStripMenuItem.Click, 斜め壁表示ToolStripMenuItem.Click
        Select Case sender.tag
            Case 1
                KabeSiyoHyoji = 0
                KabeSiyo2()
                標準壁表示ToolStripMenuItem.Checked = True
                斜め壁表示ToolStripMenuItem.Checked = False

                ' In the tag 1 path, Panel筋かい表 becomes visible only when three conditions hold:
                ' Check枠組壁工法 is unchecked, 筋かい方向表示 is checked and サブパネル is checked. In every other
                ' case it is hidden.
                If Check枠組壁工法.Checked = False And 筋かい方向表示ToolStripMenuItem.Checked = True Then
                    If サブパネルToolStripMenuItem.Checked = True Then
                        Panel筋かい表.Visible = True
                    Else
                        Panel筋かい表.Visible = False
                    End If
                Else
                    Panel筋かい表.Visible = False
                End If
                GamenSaihyoji()
            Case 2
                KabeSiyoHyoji = 1
                標準壁表示ToolStripMenuItem.Checked = False
                斜め壁表示ToolStripMenuItem.Checked = True


                KabeSiyo1()
                ' In the tag 2 path, a mode other than WorkSentakuSyile 1 returns here, right
                ' after KabeSiyo1. The panel is not shown and no redraw happens, although the
                ' check marks have already switched.
                If WorkSentakuSyile <> 1 Then Exit Sub
                Panel筋かい表.Visible = True
                GamenSaihyoji()
        End Select
    End Sub


    ''' <summary>
    ''' Turning the item off hides Panel筋かい表 only when KabeSiyoHyoji is 0; with 1 the panel keeps
    ''' its state. Turning it on in WorkSentakuSyile 1 reruns KabeSiyo2 or KabeSiyo1 to match
    ''' KabeSiyoHyoji, and shows the panel if サブパネル is checked. The redraw runs in every case.
    ''' </summary>
    Private Sub 筋かい方向表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 筋かい方向表示ToolStripMenuItem.Click

        If 筋かい方向表示ToolStripMenuItem.Checked = True Then
            筋かい方向表示ToolStripMenuItem.Checked = False
            If KabeSiyoHyoji = 0 Then
                Panel筋かい表.Visible = False
            End If
        Else

            筋かい方向表示ToolStripMenuItem.Checked = True

            If WorkSentakuSyile = 1 Then
                If KabeSiyoHyoji = 0 Then
                    KabeSiyo2()
                ElseIf KabeSiyoHyoji = 1 Then
                    KabeSiyo1()
                End If
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            End If

        End If
        GamenSaihyoji()
    End Sub

    Private Sub 仕様番号表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 仕様番号表示ToolStripMenuItem.Click
        If 仕様番号表示ToolStripMenuItem.Checked = True Then
            仕様番号表示ToolStripMenuItem.Checked = False

        Else
            仕様番号表示ToolStripMenuItem.Checked = True

        End If
        GamenSaihyoji()
    End Sub


    ''' <summary>
    ''' KekkaFormChk is set to 2 before SetugoKekka is shown, so the value is already in place when
    ''' that form opens. The rest is the shared lock sequence.
    ''' </summary>
    Private Sub 耐力壁仕様一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 耐力壁仕様一覧ToolStripMenuItem.Click


        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' DoEvents processes the queued window messages, including the repaint of the now-disabled
        ' menus, before the panels, toolbar and main_bord are disabled.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        KekkaFormChk = 2
        SetugoKekka.Show()

    End Sub


    Private Sub 耐力壁配置確認ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 耐力壁配置確認ToolStripMenuItem.Click

        Call TyokkaHaitiKakunin()

    End Sub
    ''' <summary>
    ''' Both the 耐力壁配置確認 menu and the 直下壁柱 toggle call this routine. It sets Sankozu and
    ''' SetugoKekkaHyoji to 1, shows the wait cursor and locks the UI. It then runs TyokkaRitu,
    ''' TyokkaHasiraRitu and SumibuKABE in that order and finally shows SankozuSansyo. The cursor is
    ''' not reset here.
    ''' </summary>
    Private Sub TyokkaHaitiKakunin()


        Sankozu = 1
        SetugoKekkaHyoji = 1
        Cursor.Current = Cursors.WaitCursor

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

        TyokkaRitu()
        TyokkaHasiraRitu()

        Call SumibuKABE()

        SankozuSansyo.Show()
    End Sub

    ''' <summary>
    ''' RadioButton当階 is forced on before anything else. The check runs and the redraw happen only
    ''' when Kaisu &gt; 1 and WorkSentakuSyile is 1; the check runs only when switching on. With
    ''' Kaisu = 1 the click just flips the check mark.
    ''' </summary>
    Private Sub 直下壁柱ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 直下壁柱ToolStripMenuItem.Click

        RadioButton当階.Checked = True

        If 直下壁柱ToolStripMenuItem.Checked = True Then
            直下壁柱ToolStripMenuItem.Checked = False
        Else
            直下壁柱ToolStripMenuItem.Checked = True
            If Kaisu > 1 And WorkSentakuSyile = 1 Then
                Call TyokkaHaitiKakunin()
            End If
        End If
        If Kaisu > 1 And WorkSentakuSyile = 1 Then
            GamenSaihyoji()
        End If


    End Sub

    ''' <summary>
    ''' Sankozu is set to 30 before the shared lock and Show. Unlike TyokkaHaitiKakunin, no
    ''' calculation runs and SetugoKekkaHyoji is left unchanged.
    ''' </summary>
    Private Sub 制震金具箇所数ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 制震金具箇所数ToolStripMenuItem.Click

        Sankozu = 30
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

        SankozuSansyo.Show()

    End Sub

    ''' <summary>
    ''' The menu item and サブパネルButton share this toggle. It sets Panel筋かい表 visibility directly and
    ''' does no redraw. The wall and brace handlers read the same check mark when they decide
    ''' whether to show the panel.
    ''' </summary>
    Private Sub サブパネルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles サブパネルToolStripMenuItem.Click, サブパネルButton.Click

        If サブパネルToolStripMenuItem.Checked = True Then
            サブパネルToolStripMenuItem.Checked = False
            Panel筋かい表.Visible = False
        Else
            サブパネルToolStripMenuItem.Checked = True
            Panel筋かい表.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Tags 1, 2 and 4 are ignored until SetugoKekkaKeisanCHK is True; tag 3 always acts.
    ''' </summary>
    Private Sub 金物関連表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 金物平面表示ToolStripMenuItem.Click, 金物Ｎ値平面表示ToolStripMenuItem.Click, 金物い平面表示無ToolStripMenuItem.Click
        Select Case sender.tag
            Case 1
                If SetugoKekkaKeisanCHK = False Then Exit Sub
                If 金物平面表示ToolStripMenuItem.Checked = True Then


                    ' Switching 金物平面表示 off sets KanaHyojiCHK to 3 and resets SetugoHeimenChk to 0.
                    ' It also unchecks and disables both sub-items and 金物数量一覧, so no sub-option
                    ' stays on while its parent is off. Switching it on sets KanaHyojiCHK to 1 and
                    ' re-enables those items without re-checking them.
                    KanaHyojiCHK = 3
                    SetugoHeimenChk = 0
                    金物平面表示ToolStripMenuItem.Checked = False
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                    金物い平面表示無ToolStripMenuItem.Checked = False
                    金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                    金物い平面表示無ToolStripMenuItem.Enabled = False
                    金物数量一覧ToolStripMenuItem.Enabled = False
                Else
                    KanaHyojiCHK = 1
                    金物平面表示ToolStripMenuItem.Checked = True
                    金物Ｎ値平面表示ToolStripMenuItem.Enabled = True
                    金物い平面表示無ToolStripMenuItem.Enabled = True
                    金物数量一覧ToolStripMenuItem.Enabled = True
                End If
                GamenSaihyoji()
            Case 2
                If SetugoKekkaKeisanCHK = False Then Exit Sub
                If 金物Ｎ値平面表示ToolStripMenuItem.Checked = True Then
                    ' The N-value item switches KanaHyojiCHK between 2 (checked) and 1. For
                    ' example, parent on gives 1, checking Ｎ値 gives 2, and unchecking it returns
                    ' 1.
                    KanaHyojiCHK = 1
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                Else
                    KanaHyojiCHK = 2
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = True
                End If
                GamenSaihyoji()
            Case 3
                ' SetugoHeimenChk follows this check mark as 1 or 0, independently of
                ' KanaHyojiCHK.
                If 金物い平面表示無ToolStripMenuItem.Checked = True Then
                    SetugoHeimenChk = 0
                    金物い平面表示無ToolStripMenuItem.Checked = False
                Else
                    SetugoHeimenChk = 1
                    金物い平面表示無ToolStripMenuItem.Checked = True
                End If
                GamenSaihyoji()
            Case 4
                If SetugoKekkaKeisanCHK = False Then Exit Sub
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

                ' KankyoChk is cleared before kankyo is shown, after the same UI lock used by the
                ' other dialog openers.
                KankyoChk = False
                kankyo.Show()

        End Select
    End Sub


    ''' <summary>
    ''' The three items behave like radio buttons. Clicking one that is already checked keeps it
    ''' checked but still redraws. Modes other than WorkSentakuSyile 0, 1, 3, 6, 9 or 10 ignore the
    ''' click entirely.
    ''' </summary>
    Private Sub 表示関連ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 一般表示ToolStripMenuItem.Click, 一般バックデータ表示ToolStripMenuItem.Click, バックデータ表示ToolStripMenuItem.Click
        Select Case sender.tag
            Case 1
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Then
                    If 一般表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = True
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = False
                    End If
                    GamenSaihyoji()
                End If
            Case 2
                If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10) Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = True
                        バックデータ表示ToolStripMenuItem.Checked = False
                    End If
                    GamenSaihyoji()
                End If
            Case 3
                If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10) Then
                    If バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = True
                    End If
                    GamenSaihyoji()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The toggle works only in WorkSentakuSyile 0, 6 or 11. In other modes the check mark does not
    ''' change and no redraw happens.
    ''' </summary>
    Private Sub 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Click
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 11 Then
            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False

            Else
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True

            End If
            GamenSaihyoji()
        End If
    End Sub

    ''' <summary>
    ''' The menu item and Button水平構面床倍率一覧 share this handler. It does nothing while SankoFormChk is
    ''' True; otherwise it sets Sankozu to 100 and shows SankozuSansyo without locking the main
    ''' form's controls.
    ''' </summary>
    Private Sub 床剛性一覧表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床剛性一覧表ToolStripMenuItem.Click, Button水平構面床倍率一覧.Click
        If SankoFormChk = True Then Exit Sub
        Sankozu = 100
        SankozuSansyo.Show()

    End Sub

    ''' <summary>
    ''' The accepted modes here are 0, 6 and 10, which differs from the 0, 6 and 11 of the handler
    ''' above.
    ''' </summary>
    Private Sub 床入力時塗床表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床入力時塗床表示ToolStripMenuItem.Click
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                床入力時塗床表示ToolStripMenuItem.Checked = False

            Else
                床入力時塗床表示ToolStripMenuItem.Checked = True

            End If
            GamenSaihyoji()
        End If
    End Sub

    Private Sub 床区画床剛性表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床区画床剛性表示ToolStripMenuItem.Click
        If 床区画床剛性表示ToolStripMenuItem.Checked = True Then
            床区画床剛性表示ToolStripMenuItem.Checked = False

        Else
            床区画床剛性表示ToolStripMenuItem.Checked = True

        End If
        GamenSaihyoji()
    End Sub

    Private Sub 床剛性認識番号表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床剛性認識番号表示ToolStripMenuItem.Click
        If 床剛性認識番号表示ToolStripMenuItem.Checked = True Then
            床剛性認識番号表示ToolStripMenuItem.Checked = False

        Else
            床剛性認識番号表示ToolStripMenuItem.Checked = True

        End If
        GamenSaihyoji()
    End Sub

    Private Sub 床剛性範囲下地塗ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床剛性範囲下地塗ToolStripMenuItem.Click
        If 床剛性範囲下地塗ToolStripMenuItem.Checked = True Then
            床剛性範囲下地塗ToolStripMenuItem.Checked = False

        Else
            床剛性範囲下地塗ToolStripMenuItem.Checked = True

        End If
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' The item cannot be toggled until KyoyoHensinChk is True.
    ''' </summary>
    Private Sub 許容偏心距離表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 許容偏心距離表示ToolStripMenuItem.Click

        If KyoyoHensinChk = False Then Exit Sub
        If 許容偏心距離表示ToolStripMenuItem.Checked = True Then
            許容偏心距離表示ToolStripMenuItem.Checked = False
        Else
            許容偏心距離表示ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Draws a red box around the current floor's extents (index Kaisu of the MaxWidth arrays)
    ''' through g, marks the corners and labels them, and then opens SankozuSansyo. Int floors each
    ''' coordinate. For example, X1 = 1000, X2 = 9000, Y1 = 500 and Y2 = 6500 give a rectangle at
    ''' (1000, 500) of size 8000 × 6000.
    ''' </summary>
    Private Sub 重心剛心の基点距離ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 重心剛心の基点距離ToolStripMenuItem.Click
        Dim HENSINBOX_COLOR As Pen
        Dim Haba As Single
        Dim Takasa As Single
        Dim keta As Integer
        Dim HENSIN_BOX(4) As Integer
        Dim font As Font

        HENSINBOX_COLOR = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))

        JGHyojiChk = True

        Cursor.Current = Cursors.WaitCursor

        '中心座標を求め正方形を表示
        HENSIN_BOX(1) = Int(MaxWidthX1(Kaisu))
        HENSIN_BOX(2) = Int(MaxWidthY1(Kaisu))
        HENSIN_BOX(3) = Int(Math.Abs(MaxWidthX2(Kaisu) - MaxWidthX1(Kaisu)))
        HENSIN_BOX(4) = Int(Math.Abs(MaxWidthY2(Kaisu) - MaxWidthY1(Kaisu)))


        ' This rectangle uses the pen at its initial width; the width is raised to 50 only
        ' afterwards, for the corner circles.
        g.DrawRectangle(HENSINBOX_COLOR, HENSIN_BOX(1), HENSIN_BOX(2), HENSIN_BOX(3), HENSIN_BOX(4))

        HENSINBOX_COLOR.Width = 50  '基点書く幅の設定  180127

        '四隅の座標に丸印表示
        HENSIN_BOX(1) = Int(MaxWidthX1(Kaisu))
        HENSIN_BOX(2) = Int(MaxWidthY1(Kaisu))
        HENSIN_BOX(3) = Int(MaxWidthX2(Kaisu))
        HENSIN_BOX(4) = Int(MaxWidthY2(Kaisu))

        '丸印を四角形に表示 180127
        g.DrawEllipse(HENSINBOX_COLOR, HENSIN_BOX(1) - 50, HENSIN_BOX(2) - 50, 100, 100)
        g.DrawEllipse(HENSINBOX_COLOR, HENSIN_BOX(1) - 50, HENSIN_BOX(4) - 50, 100, 100)
        g.DrawEllipse(HENSINBOX_COLOR, HENSIN_BOX(3) - 50, HENSIN_BOX(4) - 50, 100, 100)
        g.DrawEllipse(HENSINBOX_COLOR, HENSIN_BOX(3) - 50, HENSIN_BOX(2) - 50, 100, 100)

        ' The font size is 250 while scaleFactor ≤ 0.04. Above that it shrinks so that size ×
        ' scaleFactor stays about 10; for example, scaleFactor 0.08 gives Fix(250 × 0.04 / 0.08) =
        ' 125.
        keta = 250
        If scaleFactor > 0.04 Then
            keta = Fix(keta * 0.04 / scaleFactor)   '180127
        End If
        font = New Font("ＭＳ Ｐゴシック", keta, FontStyle.Regular)

        Dim sf As New StringFormat
        ' Flipping the y axis is why every label's y coordinate below is negated. This call must
        ' stay paired with the second ScaleTransform after the labels.
        g.ScaleTransform(1, -1)

        Dim temp As String
        Dim m_sz As SizeF

        'キャンバスに絶対座標でテキストを描く（上下の向きに注意）
        temp = "左下"
        m_sz = g.MeasureString(temp, font, 4000, sf)
        ' Left-hand labels are shifted left by their measured width, so their right edge sits 80
        ' units left of X1; for example, X1 = 1000 and width 300 give 620. Lower labels start 80
        ' units beyond Y1 in the flipped space.
        Haba = Int(MaxWidthX1(Kaisu)) - 80 - Math.Round(m_sz.Width, 0)   '文字幅分ずらした位置に表示
        Takasa = -Int(MaxWidthY1(Kaisu)) + 80
        g.DrawString(temp, font, Brushes.Red, Haba, Takasa)

        temp = "左上"
        m_sz = g.MeasureString(temp, font, 4000, sf)
        Haba = Int(MaxWidthX1(Kaisu)) - 80 - Math.Round(m_sz.Width, 0)   '文字幅分ずらした位置に表示
        ' Upper labels also subtract the measured text height, so the text ends 80 units beyond Y2
        ' instead of starting there.
        Takasa = -Int(MaxWidthY2(Kaisu)) - 80 - Math.Round(m_sz.Height, 0)
        g.DrawString(temp, font, Brushes.Red, Haba, Takasa)

        temp = "右上"
        m_sz = g.MeasureString(temp, font, 4000, sf)
        Haba = Int(MaxWidthX2(Kaisu)) + 80
        Takasa = -Int(MaxWidthY2(Kaisu)) - 80 - Math.Round(m_sz.Height, 0)
        g.DrawString(temp, font, Brushes.Red, Haba, Takasa)

        temp = "右下"
        m_sz = g.MeasureString(temp, font, 4000, sf)
        Haba = Int(MaxWidthX2(Kaisu)) + 80
        Takasa = -Int(MaxWidthY1(Kaisu)) + 80
        g.DrawString(temp, font, Brushes.Red, Haba, Takasa)


        ' Applying (1, -1) a second time undoes the earlier flip, so later drawing through g uses
        ' the transform it had before this handler.
        g.ScaleTransform(1, -1)
        HENSINBOX_COLOR.Dispose()
        font.Dispose()
        sf.Dispose()
        ' JGHyojiChk was set at the start. Here SetugoKekkaHyoji becomes 2, unlike the 1 set by
        ' TyokkaHaitiKakunin, and Sankozu becomes 1 before the shared lock and Show.
        SetugoKekkaHyoji = 2
        Sankozu = 1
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

        ' The wait cursor is reset before the form is shown, which TyokkaHaitiKakunin does not do.
        Cursor.Current = Cursors.Default

        SankozuSansyo.Show()
    End Sub

    Private Sub 表示座標範囲線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表示座標範囲線表示ToolStripMenuItem.Click
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then
            表示座標範囲線表示ToolStripMenuItem.Checked = False

        Else
            表示座標範囲線表示ToolStripMenuItem.Checked = True

        End If
        GamenSaihyoji()
    End Sub

    Private Sub 建物外周３ｍ線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 建物外周３ｍ線表示ToolStripMenuItem.Click
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then
            建物外周３ｍ線表示ToolStripMenuItem.Checked = False

        Else
            建物外周３ｍ線表示ToolStripMenuItem.Checked = True
            ' The information message appears only when the item is switched on, not when it is
            ' switched off.
            MessageBox.Show("建物床の外周線を表示します。" & vbCr & vbCr & "予定外の形状ならば、" & vbCr & _
                             "「編集」「表示座標範囲外ＤＡＴＡ削除」で対処可能", _
                             "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If
        GamenSaihyoji()
    End Sub

    Private Sub List室名一覧_Click(sender As Object, e As EventArgs) Handles List室名一覧.Click
        ' A click with no selected item leaves Situmei1 unchanged.
        If List室名一覧.SelectedItem Is Nothing = False Then
            Situmei1 = List室名一覧.SelectedItem.ToString
        End If
    End Sub

    Private Sub List風圧_Click(sender As Object, e As EventArgs) Handles List風圧.Click
        ' Any click sets GaiyoSetteiCHK, whether or not an item is selected; this handler never
        ' clears it.
        GaiyoSetteiCHK = True
    End Sub


End Class
