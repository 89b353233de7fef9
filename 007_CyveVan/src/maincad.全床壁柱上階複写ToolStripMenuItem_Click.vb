' Copies the current storey's floor, wall and column rows in the shared CadData table up to storey
' Kaisu+1, moving through a chain of prompts with one stage per element kind. Each stage first
' checks that the current storey holds rows of its kinds, then whether the upper storey already
' does. If it does, the upper rows are zeroed and DataSeiri is called before copying, or else the
' stage is skipped, so copies are never appended alongside existing upper rows of the same kinds.
' Copies are appended after LineCount with column 8 set to the new storey, and floor copies get
' fresh section numbers in column 9 from the shared counters Kaku4Count, Kaku3Count and
' TakakuYukaCount. Unless TaiSinTokyu and TaiHuTokyu are both 1, performance-display floors and
' quasi-bearing walls follow the columns in the same pattern.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Rows are CadData(1..LineCount, 0..15), with the element kind in column 0 and the storey in
    ''' column 8. Cancel at any Yes/No/Cancel prompt ends the handler and keeps the copies that
    ''' earlier stages already made.
    ''' </summary>
    Private Sub 全床壁柱上階複写ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全床壁柱上階複写ToolStripMenuItem.Click
        '20150406 全階複写処理開始

        '最上階・２階・全体床壁柱複写へ

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim KanaCnt As Integer
        Dim ProCnt As Integer
        Dim YukaNoBuffer As Integer

        ' Kaidate 0 refuses the copy on every storey, Kaidate 1 refuses it on storey 2 and Kaidate
        ' 2 on storey 3; any other combination goes on.
        If (Kaidate = 0) = True Then
            MessageBox.Show("上階に複写できません", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If (Kaidate = 1) = True Then
            If Kaisu = 2 Then
                MessageBox.Show("上階に複写できません", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        ElseIf (Kaidate = 2) = True Then
            If Kaisu = 3 Then
                MessageBox.Show("上階に複写できません", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If


        ' An empty table ends the handler silently, before any prompt is shown.
        If LineCount = 0 Then
            Exit Sub
        End If

        '床壁柱上階複写
        If MessageBox.Show("この階の全ての床を、上階に複写します。" + vbCr + "よろしいですか？" + vbCr + vbCr + "は　い：床複写" + vbCr + "いいえ：壁複写に移動", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            'この階の床を探す
            For i = 1 To LineCount
                ' Kinds 2, 5 and 500 all count as floors for this presence check and for deletion,
                ' though each kind is renumbered differently below; one match is enough to
                ' continue.
                If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And CadData(i, 8) = Kaisu Then
                    GoTo KabeYes
                End If
            Next i
            MessageBox.Show("この階に床は、存在していません。" + vbCr + vbCr + "壁複写へ、移動します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' With no floor here, the floor copy is skipped and the wall prompt comes next.
            GoTo YukaNO
KabeYes:
            '今回の処理【床】は必ずなくなってから複写します
            '上階の床が存在する時
            For i = 1 To LineCount
                If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And CadData(i, 8) = Kaisu + 1 Then
                    GoTo UpFloorYES
                End If
            Next i
            GoTo KabeYesProcess

UpFloorYES:
            ' Yes deletes the upper storey's floors first, No skips the floor copy and moves to
            ' walls, and Cancel ends the whole handler.
            Select Case MessageBox.Show("上階に床が、存在します。" + vbCr + "削除後複写しますか？" + vbCr + vbCr + "は　い：削除後複写" + vbCr + "いいえ：壁複写に移動" + vbCr + "キャンセル：以降の操作を終了", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    'はい：上階の床を消去
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And CadData(i, 8) = Kaisu + 1 Then
                            ' Rows are blanked rather than removed, and DataSeiri is called before
                            ' the copy loops read LineCount again.
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                    DataSeiri()
                    GoTo KabeYesProcess
                Case Windows.Forms.DialogResult.No
                    GoTo YukaNO
                Case Else
                    Exit Sub
            End Select

KabeYesProcess:
            ' Kind-2 floors are appended after ProCnt; the For limit is fixed when the loop
            ' starts, so rows added during the loop are not rescanned.
            KanaCnt = 0
            ProCnt = LineCount
            'この階の床を探す
            For i = 1 To LineCount
                '床の時
                If CadData(i, 0) = 2 And CadData(i, 8) = Kaisu Then
                    ' KanaCnt counts rows within a run of four, and the first row of each run
                    ' bumps Kaku4Count, so each group of four copies shares one section number.
                    ' Example: six kind-2 rows with Kaku4Count at 10 get 11,11,11,11,12,12.
                    If KanaCnt = 0 Then
                        KanaCnt = 1
                        Kaku4Count = Kaku4Count + 1
                    Else
                        KanaCnt = KanaCnt + 1
                    End If

                    '上階に／区画番号４対応
                    ProCnt = ProCnt + 1
                    For j = 0 To 15
                        CadData(ProCnt, j) = CadData(i, j)
                    Next j
                    '階数を上階へ
                    CadData(ProCnt, 8) = Kaisu + 1
                    '区画番号４　1万から
                    CadData(ProCnt, 9) = Kaku4Count

                    ' Resetting at four makes the next matching row start a new section.
                    If KanaCnt = 4 Then
                        KanaCnt = 0
                    End If
                End If
            Next i
            ' Publishing the new count lets the next pass scan these copies too; they sit on
            ' Kaisu+1, so they never match the Kaisu test.
            LineCount = ProCnt

            '床１終わり--------------------------　

            '床２
            KanaCnt = 0
            ProCnt = LineCount
            'この階の床を探す
            For i = 1 To LineCount
                '床の時
                If CadData(i, 0) = 5 And CadData(i, 8) = Kaisu Then
                    ' Kind 5 follows the same scheme in runs of three numbered from Kaku3Count.
                    ' Example: five rows with Kaku3Count at 4 get 5,5,5,6,6.
                    If KanaCnt = 0 Then
                        KanaCnt = 1
                        Kaku3Count = Kaku3Count + 1
                    Else
                        KanaCnt = KanaCnt + 1
                    End If

                    '上階に／区画番号３対応
                    ProCnt = ProCnt + 1
                    For j = 0 To 15
                        CadData(ProCnt, j) = CadData(i, j)
                    Next j
                    '階数を上階へ
                    CadData(ProCnt, 8) = Kaisu + 1
                    '区画番号３　1万から
                    CadData(ProCnt, 9) = Kaku3Count

                    If KanaCnt = 3 Then
                        KanaCnt = 0
                    End If
                End If
            Next i
            LineCount = ProCnt


            '床２終わり------------------------------------
            '床3----------------------------------------
            KanaCnt = 0
            ProCnt = LineCount
            'この階の床を探す
            For i = 1 To LineCount
                '床の時
                If CadData(i, 0) = 500 And CadData(i, 8) = Kaisu Then
                    'はじめは高床数を見る

                    Do While True
                        ' Kind-500 rows are grouped by runs of equal original column 9 rather than
                        ' by a fixed size. A zero KanaCnt starts a run: it stores the row's column
                        ' 9 and bumps TakakuYukaCount. A later row with a different column 9
                        ' resets KanaCnt and goes round the loop again to start a new run.
                        ' Example: column 9 values 7,7,9 with TakakuYukaCount at 2 become 3,3,4.
                        ' Only changes between consecutive matching rows count, so a value that
                        ' reappears later gets a new number.
                        If KanaCnt = 0 Then
                            YukaNoBuffer = CadData(i, 9)
                            KanaCnt = 1
                            TakakuYukaCount = TakakuYukaCount + 1
                            Exit Do
                        Else
                            KanaCnt = KanaCnt + 1
                        End If

                        If YukaNoBuffer <> CadData(i, 9) Then
                            KanaCnt = 0
                        Else
                            Exit Do
                        End If
                    Loop

                    '上階に／区画番号３対応
                    ProCnt = ProCnt + 1
                    For j = 0 To 15
                        CadData(ProCnt, j) = CadData(i, j)
                    Next j
                    '階数を上階へ
                    CadData(ProCnt, 8) = Kaisu + 1
                    '高床の為(何処の高床かを、理解する為に) 高床数を書く
                    CadData(ProCnt, 9) = TakakuYukaCount
                End If
            Next i
            LineCount = ProCnt
            '高床処理終わり
            DataSeiri()
            '床壁柱上階複写処理 はこの辺
YukaNO:
            '20150407　複写処理は不可能


        End If

KabeProcess:
        ' This prompt is reached after the floor stage however it ended, unless the user chose
        ' Cancel; No here goes straight to the column prompt.
        If MessageBox.Show("この階の全ての壁を、上階に複写します。" + vbCr + "よろしいですか？" + vbCr + vbCr + "は　い：壁複写" + vbCr + "いいえ：柱複写に移動", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            'この階に壁（種類４のタグのある線分）があるか？
            For i = 1 To LineCount
                ' Walls are kind 4.
                If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                    GoTo YukaYES2
                End If
            Next i
            MessageBox.Show("この階に壁は、存在していません。" + vbCr + vbCr + "柱複写へ、移動します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            GoTo HashiraProcess
YukaYES2:
            '上階に壁が、あるか？
            For i = 1 To LineCount
                If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu + 1 Then
                    GoTo UpKabeYES
                End If
            Next i
            GoTo YukaYESProcess

UpKabeYES:
            ' Yes deletes the upper walls and then copies, No moves to columns, and Cancel ends
            ' the handler.
            Select Case MessageBox.Show("上階に壁が、存在します。" + vbCr + "削除後複写しますか？" + vbCr + vbCr + "は　い：削除後複写" + vbCr + "いいえ：柱複写に移動" + vbCr + "キャンセル：以降の操作を終了", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    'はい：上階の壁を消去
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 4 And CadData(i, 8) = Kaisu + 1) = True Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                    DataSeiri()
                    GoTo YukaYESProcess
                Case Windows.Forms.DialogResult.No
                    GoTo HashiraProcess
                Case Else
                    Exit Sub
            End Select

YukaYESProcess:
            'この階の壁を探す
            j = LineCount
            ' The scan limit is taken from j only when the loop starts, because VB fixes a For
            ' bound at that point, so reusing j as the column index inside the loop does not
            ' change how many rows are scanned. Wall copies keep their original column 9.
            k = LineCount
            For i = 1 To j
                If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                    k = k + 1
                    For j = 0 To 15
                        CadData(k, j) = CadData(i, j)
                    Next j
                    CadData(k, 8) = Kaisu + 1
                End If
            Next i
            LineCount = k
            '壁複写終わり--------------------------------------------------------
            DataSeiri()
        End If
HashiraProcess:
        ' Answering No here ends the handler, because HashiraEnd and the display-floor and
        ' quasi-wall stages all sit inside this If.
        If MessageBox.Show("この階の全ての柱を、上階に複写します。" + vbCr + "よろしいですか？" + vbCr + vbCr + "は　い：柱複写" + vbCr + "いいえ：終了します", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            'この階に柱（種類６のタグのある線分）があるか？
            For i = 1 To LineCount
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu Then
                    GoTo YukaYES3
                End If
            Next i
            MessageBox.Show("この階に柱は、存在していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' This jumps to HashiraEnd inside the block, so the later stages still run even when
            ' there are no columns.
            GoTo HashiraEnd
YukaYES3:
            '上階に柱が、あるか？
            For i = 1 To LineCount
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu + 1 Then
                    GoTo UpHashiraYES
                End If
            Next i
            GoTo HashiraProcess2

UpHashiraYES:
            ' This prompt offers only Yes or No; No skips the column copy but still reaches the
            ' later stages.
            If (MessageBox.Show("上階に柱が、存在します。" + vbCr + "削除後複写しますか？" + vbCr + vbCr + "は　い：削除後複写" + vbCr + "いいえ：終了します", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes) = True Then
                'はい：上階の柱を消去
                For i = 1 To LineCount
                    If (CadData(i, 0) = 6 And CadData(i, 8) = Kaisu + 1) = True Then
                        For j = 0 To 15
                            CadData(i, j) = 0
                        Next j
                    End If
                Next i
                DataSeiri()
                GoTo HashiraProcess2
            Else
                GoTo HashiraEnd
            End If

HashiraProcess2:
            'この階の柱を探す
            j = LineCount
            k = LineCount
            ' Columns (kind 6) are copied by the same loop as walls, with column 9 unchanged.
            For i = 1 To j
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu Then
                    k = k + 1
                    For j = 0 To 15
                        CadData(k, j) = CadData(i, j)
                    Next j
                    CadData(k, 8) = Kaisu + 1
                End If
            Next i
            LineCount = k
            '柱複写終わり-----------------------------------------------
            DataSeiri()
HashiraEnd:
            ' When both flags are 1 the handler finishes after the columns; otherwise display
            ' floors and quasi walls are offered.
            If TaiSinTokyu = 1 And TaiHuTokyu = 1 Then
                'あらかじめ準耐力壁と性能表示用床は引き潰してあります。
                '２回目以降の複写に関しても、、２回目以降は本当に準耐力壁とよう床はないはずです。
                '２階建ての時最上階処理の時が２回目です

                MessageBox.Show("終了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

            Else
YomeruYukaProcess:
                '準耐力壁と性能表示用床が、無ければ、線分数が同じになるはすです
                If MessageBox.Show("この階の全ての性能表示用床を、上階に複写します。" + vbCr + "よろしいですか？" + vbCr + vbCr + "は　い：性能表示用床複写" + vbCr + "いいえ：準耐力壁複写に移動", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    'この階に性能表示用床（種類２１のタグのある線分）があるか？
                    For i = 1 To LineCount
                        ' Kinds 21 and 51 are checked and deleted together, but they are numbered
                        ' separately below.
                        If (CadData(i, 0) = 21 Or CadData(i, 0) = 51) And CadData(i, 8) = Kaisu Then
                            GoTo HyoujiYukaYes
                        End If
                    Next i
                    MessageBox.Show("この階に性能表示用床は、存在していません。" + vbCr + vbCr + "準耐力壁複写へ、移動します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    GoTo SintaiRyokuKabe

HyoujiYukaYes:
                    '上階に性能表示用床が、あるか？
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 21 Or CadData(i, 0) = 51) And CadData(i, 8) = Kaisu + 1 Then
                            GoTo UpHyoujiYuka
                        End If
                    Next i
                    GoTo HyoujiYukaProcess

UpHyoujiYuka:
                    ' Yes clears both display kinds on the upper storey, No moves to the
                    ' quasi-wall prompt, and Cancel ends the handler.
                    Select Case MessageBox.Show("上階に性能表示用床が、存在します。" + vbCr + "削除後複写しますか？" + vbCr + vbCr + "は　い：削除後複写" + vbCr + "いいえ：準耐力壁複写に移動" + vbCr + "キャンセル：以降の操作を終了", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case Windows.Forms.DialogResult.Yes
                            'はい：上階の白線を消去
                            For i = 1 To LineCount
                                If (CadData(i, 0) = 21 Or CadData(i, 0) = 51) And CadData(i, 8) = Kaisu + 1 Then
                                    For j = 0 To 15
                                        CadData(i, j) = 0
                                    Next j
                                End If
                            Next i
                            DataSeiri()
                            GoTo HyoujiYukaProcess
                        Case Windows.Forms.DialogResult.No
                            GoTo SintaiRyokuKabe
                        Case Else
                            Exit Sub
                    End Select
HyoujiYukaProcess:
                    ' Kind 21 mirrors kind 2, using runs of four drawn from the same Kaku4Count,
                    ' so its section numbers continue after those given to the floor copies above.
                    KanaCnt = 0
                    ProCnt = LineCount
                    'この階の床を探す
                    For i = 1 To LineCount
                        '床の時
                        If CadData(i, 0) = 21 And CadData(i, 8) = Kaisu Then
                            If KanaCnt = 0 Then
                                KanaCnt = 1
                                Kaku4Count = Kaku4Count + 1
                            Else
                                KanaCnt = KanaCnt + 1
                            End If

                            '上階に／区画番号４対応
                            ProCnt = ProCnt + 1
                            For j = 0 To 15
                                CadData(ProCnt, j) = CadData(i, j)
                            Next j
                            '階数を上階へ
                            CadData(ProCnt, 8) = Kaisu + 1
                            '区画番号４　1万から
                            CadData(ProCnt, 9) = Kaku4Count

                            If KanaCnt = 4 Then
                                KanaCnt = 0
                            End If
                        End If
                    Next i
                    LineCount = ProCnt

                    '床１終わり--------------------------　

                    '床２
                    KanaCnt = 0
                    ProCnt = LineCount
                    'この階の床を探す
                    For i = 1 To LineCount
                        '床の時
                        If CadData(i, 0) = 51 And CadData(i, 8) = Kaisu Then
                            ' Kind 51 mirrors kind 5, using runs of three that continue from
                            ' Kaku3Count.
                            If KanaCnt = 0 Then
                                KanaCnt = 1
                                Kaku3Count = Kaku3Count + 1
                            Else
                                KanaCnt = KanaCnt + 1
                            End If

                            '上階に／区画番号３対応
                            ProCnt = ProCnt + 1
                            For j = 0 To 15
                                CadData(ProCnt, j) = CadData(i, j)
                            Next j
                            '階数を上階へ
                            CadData(ProCnt, 8) = Kaisu + 1
                            '区画番号３　1万から
                            CadData(ProCnt, 9) = Kaku3Count

                            If KanaCnt = 3 Then
                                KanaCnt = 0
                            End If
                        End If
                    Next i
                    LineCount = ProCnt

                    '床２終わり------------------------------------
                    DataSeiri()
SintaiRyokuKabe:
                End If 'この階の床複写終わり

SintaiRyokukabeRoP:
                ' This prompt is reached whether the display-floor stage ran, was declined or
                ' found nothing; No ends the handler without the finish message.
                If MessageBox.Show("この階の全ての準耐力壁を、上階に複写します。" + vbCr + "よろしいですか？" + vbCr + vbCr + "は　い：壁複写" + vbCr + "いいえ：終了します", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    'この階に壁（種類４１のタグのある線分）があるか？
                    For i = 1 To LineCount
                        If CadData(i, 0) = 41 And CadData(i, 8) = Kaisu Then
                            GoTo YukaYES4
                        End If
                    Next i
                    MessageBox.Show("この階に準耐力壁は、存在していません。" + vbCr + vbCr + "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ' With no quasi walls on this storey, the handler ends here.
                    Exit Sub
YukaYES4:
                    '上階に壁が、あるか？
                    For i = 1 To LineCount
                        If CadData(i, 0) = 41 And CadData(i, 8) = Kaisu + 1 Then
                            GoTo UpSintaiRyokuKabe
                        End If
                    Next i
                    GoTo SintaiRyokuKabeProcess

UpSintaiRyokuKabe:
                    ' No leaves the upper storey untouched and ends the handler without the finish
                    ' message.
                    If (MessageBox.Show("上階に準耐力壁が、存在します。" + vbCr + "削除後複写しますか？" + vbCr + vbCr + "は　い：削除後複写" + vbCr + "いいえ：終了します", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes) = True Then
                        'はい：上階の準耐力壁を消去
                        For i = 1 To LineCount
                            If (CadData(i, 0) = 41 And CadData(i, 8) = Kaisu + 1) = True Then
                                For j = 0 To 15
                                    CadData(i, j) = 0
                                Next j
                            End If
                        Next i
                        DataSeiri()
                        GoTo SintaiRyokuKabeProcess
                    Else
                        GoTo SintaiRyokuKabeEnd
                    End If

SintaiRyokuKabeProcess:
                    'この階の準耐力壁を探す
                    j = LineCount
                    ' Quasi walls (kind 41) are copied like walls, keeping column 9; the finish
                    ' message is shown only after this copy.
                    k = LineCount
                    For i = 1 To j
                        If CadData(i, 0) = 41 And CadData(i, 8) = Kaisu Then
                            k = k + 1
                            For j = 0 To 15
                                CadData(k, j) = CadData(i, j)
                            Next j
                            CadData(k, 8) = Kaisu + 1
                        End If
                    Next i
                    LineCount = k
                    DataSeiri()
                    MessageBox.Show("終了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
SintaiRyokuKabeEnd:
                End If
            End If

        End If

SintaiRyokuKabeEndJump:
    End Sub
End Class
