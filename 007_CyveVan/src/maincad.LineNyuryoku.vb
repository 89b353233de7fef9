' Turns two picked points into a line row of the shared CadData table and drives the offset board
' used for wall printing and seismic hardware placement. LineNyuryoku rounds the endpoints to 0.1
' and orders them so the left or lower point comes first. 水平垂直線確認 then inspects that same row. If
' a line is almost, but not exactly, horizontal or vertical, it asks the user whether to keep it,
' and otherwise clears the row and redraws. OffSetBordHyoji and SeisinKanamonoInput each run in
' two phases keyed on HeikoHukusyaChk. When the flag is False they set HiutiChk and show
' OffsetBord; when it is True they reset the flag, check the selection radio button and close the
' board.
Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second endpoint X of the line being entered, paired with PX1. It is declared Object, so the
    ''' arithmetic and comparisons in LineNyuryoku rely on late binding under Option Strict Off.
    ''' </summary>
    Private PX3 As Object
    ''' <summary>
    ''' Second endpoint Y, paired with PY1; the same late-binding note applies.
    ''' </summary>
    Private PY3 As Object

#Region " 配置候補サブ "
    '----------------------------------------------------------------------
    '　機能：水平垂直線確認
    'return：
    '　引数： 
    '　備考：誤差１００ｍｍより大きいときは確認して中止
    '----------------------------------------------------------------------
    Private Sub 水平垂直線確認()

        ' Near-vertical test on the row LineNyuryoku fills, where columns 1 and 3 are the X ends.
        ' X ends of 1000 and 1050 (gap 50) prompt. Ends of 1000 and 1200 (gap 200) fall through to
        ' the Y test. Equal X ends never prompt here.
        If CadData(LineCount, 1) <> CadData(LineCount, 3) And Math.Abs(CadData(LineCount, 1) - CadData(LineCount, 3)) < 100 Then                                 ' X座標が異なる And 誤差が１００以内の時（斜めの場合）
            Select Case MessageBox.Show("入力されたラインは、垂直ではありません。" & vbCr & _
                                        "誤差 < 100mm" & vbCr & vbCr & _
                                        "このまま配置しますか？" & vbCr & vbCr & _
                                        "このメッセージの表示を変更する場合は、" & vbCr & _
                                        "環境設定「壁仕様」「壁水平100<誤差」" & vbCr & _
                                        "の[通知する]のチェックをはずします。", _
                                        "確認", MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' No discards the line; Yes falls through and leaves the row as stored.
                Case System.Windows.Forms.DialogResult.No                                                                               ' 入力中止
                    GoTo HENKOU
                Case Else
            End Select
        ElseIf CadData(LineCount, 2) <> CadData(LineCount, 4) And Math.Abs(CadData(LineCount, 2) - CadData(LineCount, 4)) < 100 Then                          ' Y座標が異なる And 誤差が１００以内の時（斜めの場合）
            ' Reached only when the X test did not prompt. The same rule applies to the Y ends in
            ' columns 2 and 4, so a Y gap of 0, or of 100 or more, passes silently.
            Select Case MessageBox.Show("入力されたラインは、水平ではありません。" & vbCr & _
                                        "誤差 < 100mm" & vbCr & vbCr & _
                                        "このまま配置しますか？" & vbCr & vbCr & _
                                        "このメッセージの表示を変更する場合は、" & vbCr & _
                                        "環境設定「壁仕様」「壁水平100<誤差」" & vbCr & _
                                        "の[通知する]のチェックをはずします。", _
                                        "確認", MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case System.Windows.Forms.DialogResult.No                                                                               ' 入力中止
                    GoTo HENKOU
                Case Else
            End Select
        Else
            ' Neither end pair differs by a small nonzero amount, so the line is kept without
            ' asking.
            GoTo SYUURYOU
        End If
        ' Reached after Yes; returns before the clearing code below.
        Exit Sub
        '-----------------------------------------------------------------
HENKOU:                                                                                                                                 ' 入力変更処理
        Dim Xi As Integer
        ' Zeroes all sixteen columns 0 to 15 of the current row, not only the coordinates, so
        ' nothing of the rejected line stays in it.
        For Xi = 0 To 15
            CadData(LineCount, Xi) = 0
        Next Xi
        ' Called before GamenSaihyoji, so the redraw sees the table after DataSeiri has handled
        ' the cleared row.
        DataSeiri()                                                                                                                     '追加 2003.12.15  'グループが壊れるため
        GamenSaihyoji()
SYUURYOU:
        Exit Sub

    End Sub

    '----------------------------------------------------------------------
    '　機能：ラインデータ入力処理
    'return：None
    '　引数： 
    '　備考：白線（CadData）格納(X1>X2、Y1>Y2の時は入れ替える)
    '----------------------------------------------------------------------
    Private Sub LineNyuryoku()

        ' The horizontal test truncates both Y values to 0.1 without the 0.1 nudge used when
        ' storing. So 500.03 and 500.08 count as level, while 500.08 and 500.12 do not. Both
        ' stored Y ends then take PY1, which makes the stored line exactly level.
        If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then                                                                                    ' 水平線の時（通り芯も同じに）
            ' The endpoint with the smaller X goes into columns 1 and 2, giving X1 <= X2 for level
            ' lines.
            If PX1 < PX3 Then                                                                                                               ' 左の座標を入れる
                ' Each stored value is Int(v*10+0.1)/10: the scaled value is nudged by 0.1 and
                ' then floored. For example, 1234.56 becomes 12345.7, floors to 12345 and is
                ' stored as 1234.5. Int floors toward negative infinity, so -12.34 becomes -123.3,
                ' floors to -124 and is stored as -12.4.
                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
            Else
                CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
            End If
        ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then                                                                                ' 垂直線の時
            If PY1 < PY3 Then
                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
            Else
                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10                                                                            'No10変更2003.12.20
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            End If
        Else                                                                                                                                ' 斜めの時
            ' For a slanted line, the endpoint order follows the dominant axis. For
            ' (0,0)-(300,-100) the X extent of 300 wins, so the point with the smaller X comes
            ' first even though its Y is larger. Equal extents are also ordered by X.
            If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then                                                                              ' Ｘ軸方向が大きい
                If PX1 < PX3 Then
                    CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
                Else
                    CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
                End If
            Else
                ' For a steep line, ordering is by Y, so the lower endpoint is stored first
                ' whatever its X.
                If PY1 < PY3 Then
                    CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
                Else
                    CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10                                                                        'No10変更2003.12.20
                    CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
                End If
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    '　機能：壁印刷の時のオフセット用図面サイズ計算
    'return：None
    '　引数： None
    '　備考：印刷領域Ａ３－ｔ１０（約）Ａ３･･･４２０＊２９７
    '----------------------------------------------------------------------
    Private Sub OffSetBordHyoji()

        ' This is the first phase of a two-phase sequence: with HeikoHukusyaChk False the board is
        ' opened. A later call, made once the flag is True, runs the Else branch and closes it.
        If HeikoHukusyaChk = False Then                                                                                 '図面サイズを求める場合
            HiuchiSettei()                                                                                              '火打なしの設定
            ' Mode 2 is set before Show, so it is already in place when OffsetBord opens.
            HiutiChk = 2                                                                                                '移動コマンド
            OffsetBord.Show()                                                                                           'オフセット表示
        Else                                   '図面サイズを求めたあと
            ' Lets pending window messages run before the controls are switched off.
            Application.DoEvents()

            ' In this routine the closing phase disables the input panel, group boxes, toolbar and
            ' drawing box, whereas the closing phase of SeisinKanamonoInput enables them.
            Panel入力状態.Enabled = False                                                                               ' 入力状態

            GroupBox1.Enabled = False                                                                                   ' GroupBox１
            GroupBox2.Enabled = False                                                                                   ' GroupBox2
            ToolStrip1.Enabled = False                                                                                  ' ツールバー

            main_bord.Enabled = False                                                                                   ' ピクチャーボックス

            ' Resetting the flag makes the next call start at the opening phase again.
            HeikoHukusyaChk = False
            RadioButton選択.Checked = True
            OffsetBord.Close()                                                                                          ' オフセットボード クローズ
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：耐震金物設置処理
    'return：None
    '　引数： None
    '　備考：
    '----------------------------------------------------------------------
    Private Sub SeisinKanamonoInput()

        ' Same two-phase pattern as OffSetBordHyoji, keyed on HeikoHukusyaChk. Here the opening
        ' phase locks every top menu and the main controls while OffsetBord is up.
        If HeikoHukusyaChk = False Then

            ファイルToolStripMenuItem.Enabled = False                                                                       ' ファイル
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False                                                                           ' 編集
            通り芯編集ToolStripMenuItem.Enabled = False                                                                     ' 通り芯編集()
            表示ToolStripMenuItem.Enabled = False                                                                           ' 表示
            印刷ToolStripMenuItem.Enabled = False                                                                           ' 印刷
            ツールToolStripMenuItem.Enabled = False                                                                         ' ツール
            環境設定ToolStripMenuItem.Enabled = False                                                                       ' 環境設定
            ヘルプToolStripMenuItem.Enabled = False                                                                         ' ヘルプ

            GroupBox1.Enabled = False                                                                                       ' GroupBox1
            GroupBox2.Enabled = False                                                                                       ' GroupBox2
            ToolStrip1.Enabled = False                                                                                      ' ツールバー

            ' With the drawing box disabled, it takes no picks while the board is open.
            main_bord.Enabled = False                                                                                       ' ピクチャーボックス

            ToolStripStatusLabel1.Text = "　金具方向選択後「ＯＫ」をクリック、終了は「キャンセル」"
            ' Mode 3 is set before Show, as mode 2 is in OffSetBordHyoji.
            HiutiChk = 3                                                                                                    ' 火打チェック壁色分け
            OffsetBord.Show()
        Else
            Application.DoEvents()

            ' The closing phase re-enables the panel, group boxes, toolbar and drawing box; the
            ' menu items switched off in the opening phase are not changed here.
            Panel入力状態.Enabled = True                                                                              ' 入力状態

            GroupBox1.Enabled = True                                                                                  ' GroupBox１
            GroupBox2.Enabled = True                                                                                  ' GroupBox2
            ToolStrip1.Enabled = True                                                                                 ' ツールバー

            main_bord.Enabled = True                                                                                  ' ピクチャーボックス

            ' Cleared so the next call opens the board again; the selection radio button is
            ' checked before the board closes.
            HeikoHukusyaChk = False
            RadioButton選択.Checked = True
            OffsetBord.Close()
        End If
    End Sub
#End Region
End Class
