' Rewrites columns of the shared CadData table, where column 0 selects the kind of line each
' routine handles, and fills the shared X_Zahyo and Y_Zahyo arrays. Three routines turn a column 7
' value of 5 into a fixed value for each kind, and one resets every kind-7 line to 31 and clears
' its column 10. HiutihariHenkan writes a code from 0 to 5, chosen by six radio buttons, into
' column 9 of kind-12 lines whose column 8 equals Kaisu. YukaKukakuKyori scans the kind-14 lines
' that share WWorkLine's column 9 value and stores the outermost line positions and their ends in
' the coordinate arrays. Every routine walks rows 1 to LineCount.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form


    '床区画表示
    Private Sub YukaKukakuHyoji()
        Dim A As Integer
        Dim B As Integer

        ' Only lines with column 7 at 5 and column 0 at 14 change: to 44 when YukaKukakuHoko is 1,
        ' or to 45 when it is 2. Any other YukaKukakuHoko leaves them alone, and a YukaKukakuCount
        ' of zero or less skips the pass.
        For B = 1 To YukaKukakuCount
            For A = 1 To LineCount
                '床区画
                If YukaKukakuHoko = 1 And CadData(A, 7) = 5 And CadData(A, 0) = 14 Then
                    CadData(A, 7) = 44
                ElseIf YukaKukakuHoko = 2 And CadData(A, 7) = 5 And CadData(A, 0) = 14 Then
                    CadData(A, 7) = 45
                End If
            Next A
        Next B

    End Sub

    '床梁表示
    Private Sub YukaGoseiHyoji()
        Dim A As Integer
        Dim B As Integer

        ' Lines with column 7 at 5 become 28 for kind 13 and 25 for kind 12, and all other lines
        ' stay as they are. A YukaGoseiCount of zero or less touches nothing.
        For B = 1 To YukaGoseiCount
            For A = 1 To LineCount
                If CadData(A, 7) = 5 And CadData(A, 0) = 13 Then                    '床梁
                    CadData(A, 7) = 28
                ElseIf CadData(A, 7) = 5 And CadData(A, 0) = 12 Then
                    CadData(A, 7) = 25                                              '梁
                End If
            Next A
        Next B
    End Sub

    '通り選択解除
    Private Sub TenSentakuKaijo()
        Dim A As Integer
        ' Kind-6 lines with column 7 at 5 go to 26, and kind-400 lines with column 7 at 5 go to
        ' 18.
        For A = 1 To LineCount
            If CadData(A, 7) = 5 And CadData(A, 0) = 6 Then    '平面寸法線
                CadData(A, 7) = 26
            ElseIf CadData(A, 7) = 5 And CadData(A, 0) = 400 Then   '場所打
                CadData(A, 7) = 18
            End If
        Next A

    End Sub

    '火打選択解除
    Private Sub HariSentakuKaijo()
        Dim A As Integer
        ' Unlike the routines above, every kind-7 line is reset no matter what its column 7 holds.
        For A = 1 To LineCount
            If CadData(A, 0) = 7 Then    '平面寸法線
                CadData(A, 7) = 31 'L_Color
                CadData(A, 10) = 0
            End If
        Next A
    End Sub

    Private Sub HiutihariHenkan()
        Dim A As Integer
        Dim NewHariSun As Integer
        NewHariSun = 0
        If LineCount = 0 Then Exit Sub
        ' Each checked button overwrites the code in turn, so the last checked one in this order
        ' wins. With none checked the code stays 0. For example, only Radio火打木２ checked gives 4.
        If Radio火打金１.Checked = True Then
            NewHariSun = 0
        End If

        If Radio火打金２.Checked = True Then
            NewHariSun = 1
        End If

        If Radio火打金３.Checked = True Then
            NewHariSun = 2
        End If

        If Radio火打木１.Checked = True Then            '20200316
            NewHariSun = 3
        End If

        If Radio火打木２.Checked = True Then            '20200316
            NewHariSun = 4
        End If

        If Radio火打木３.Checked = True Then            '20200316
            NewHariSun = 5
        End If

        For A = 1 To LineCount
            If CadData(A, 0) = 12 And CadData(A, 8) = Kaisu Then '12なら
                '火打材数
                CadData(A, 9) = NewHariSun
            End If

        Next A

    End Sub


    Private Sub YukaKukakuKyori()   '付近に角材がある場合ラインを伸ばす

        Dim kaku_number As Integer
        ' All eight slots are cleared first, so any slot that no line fills stays 0.
        For kaku_number = 0 To 7
            X_Zahyo(kaku_number) = 0
            Y_Zahyo(kaku_number) = 0
        Next
        '開始位置

        Dim namida_kaishi_flg As Integer
        Dim namida_owari_flg As Integer

        namida_kaishi_flg = 0
        Dim A As Integer
        For A = 1 To LineCount
            ' When CadData(WWorkLine, 6) is 1, only horizontal kind-14 lines of the group feed
            ' this branch. The first one sets both extremes. After that, the lowest y keeps its x
            ' ends in slots 0 and 1 and the highest y keeps them in slots 2 and 3. For example,
            ' lines at y 10 and y 50 give Y_Zahyo(0)=10 and Y_Zahyo(1)=50. Because the comparisons
            ' are strict, a later line at an equal y does not replace the one already stored.
            If CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 1 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 2) = CadData(A, 4) Then               '開始位置更新
                If namida_kaishi_flg = 0 Then
                    namida_kaishi_flg = 1
                    Y_Zahyo(0) = CadData(A, 2)
                    Y_Zahyo(1) = CadData(A, 2)

                    X_Zahyo(0) = CadData(A, 1)
                    X_Zahyo(1) = CadData(A, 3)

                    X_Zahyo(2) = CadData(A, 1)
                    X_Zahyo(3) = CadData(A, 3)
                Else
                    If Y_Zahyo(0) > CadData(A, 2) Then
                        Y_Zahyo(0) = CadData(A, 2)
                        X_Zahyo(0) = CadData(A, 1)
                        X_Zahyo(1) = CadData(A, 3)
                    End If
                    If Y_Zahyo(1) < CadData(A, 2) Then
                        Y_Zahyo(1) = CadData(A, 2)
                        X_Zahyo(2) = CadData(A, 1)
                        X_Zahyo(3) = CadData(A, 3)
                    End If
                End If
            ElseIf CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 2 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 1) = CadData(A, 3) Then               '開始位置更新
                If namida_kaishi_flg = 0 Then
                    namida_kaishi_flg = 1
                    X_Zahyo(0) = CadData(A, 1)
                    X_Zahyo(1) = CadData(A, 1)

                    Y_Zahyo(0) = CadData(A, 2)
                    Y_Zahyo(1) = CadData(A, 4)

                    Y_Zahyo(2) = CadData(A, 2)
                    Y_Zahyo(3) = CadData(A, 4)
                Else
                    If X_Zahyo(0) > CadData(A, 1) Then
                        X_Zahyo(0) = CadData(A, 1)
                        Y_Zahyo(0) = CadData(A, 2)
                        Y_Zahyo(1) = CadData(A, 4)
                    End If
                    If X_Zahyo(1) < CadData(A, 1) Then
                        X_Zahyo(1) = CadData(A, 1)
                        Y_Zahyo(2) = CadData(A, 2)
                        Y_Zahyo(3) = CadData(A, 4)
                    End If
                End If
            ElseIf CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 1 And CadData(A, 9) = CadData(WWorkLine, 9) Then
                If Y_Zahyo(0) > CadData(A, 2) Then
                    Y_Zahyo(0) = CadData(A, 2)
                End If
                If Y_Zahyo(1) < CadData(A, 2) Then
                    Y_Zahyo(1) = CadData(A, 2)
                End If
            ElseIf CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 2 And CadData(A, 9) = CadData(WWorkLine, 9) Then
                If X_Zahyo(0) > CadData(A, 1) Then
                    X_Zahyo(0) = CadData(A, 1)
                End If
                If X_Zahyo(1) < CadData(A, 1) Then
                    X_Zahyo(1) = CadData(A, 1)
                End If
            End If
        Next A

        '追加のカク開始位置
        namida_kaishi_flg = 0
        namida_owari_flg = 0

        ' At each extreme, this looks for a further line at the same level whose ends differ from
        ' the stored ones. The first one at the low end goes to slots 4–5, and the first at the
        ' high end goes to slots 6–7. For example, lines at y=0 spanning x 0–100 and x 200–300
        ' give X_Zahyo(4)=200 and X_Zahyo(5)=300.
        For A = 1 To LineCount
            If CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 1 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 2) = CadData(A, 4) And CadData(A, 2) = Y_Zahyo(0) Then                '開始位置更新
                ' A line equal to the one already recorded is skipped, and the scan goes on with
                ' the lines after it for either end.
                If X_Zahyo(0) = CadData(A, 1) And X_Zahyo(1) = CadData(A, 3) Then

                    Continue For
                End If
                If namida_kaishi_flg = 0 Then
                    namida_kaishi_flg = 1
                    X_Zahyo(4) = CadData(A, 1)
                    X_Zahyo(5) = CadData(A, 3)

                End If
            ElseIf CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 1 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 2) = CadData(A, 4) And CadData(A, 2) = Y_Zahyo(1) Then
                ' This is reached only when the line's y differs from Y_Zahyo(0). So when both
                ' extremes share one y, slots 6 and 7 stay 0.
                If X_Zahyo(2) = CadData(A, 1) And X_Zahyo(3) = CadData(A, 3) Then
                    Continue For
                End If
                If namida_owari_flg = 0 Then
                    namida_owari_flg = 1
                    X_Zahyo(6) = CadData(A, 1)
                    X_Zahyo(7) = CadData(A, 3)
                End If

            End If
            ' This is the vertical counterpart for direction 2, matching x against X_Zahyo(0) and
            ' X_Zahyo(1) and filling Y slots 4 to 7.
            If CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 2 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 1) = CadData(A, 3) And CadData(A, 1) = X_Zahyo(0) Then               '開始位置更新
                If Y_Zahyo(0) = CadData(A, 2) And Y_Zahyo(1) = CadData(A, 4) Then
                    Continue For            '一致
                End If
                If namida_kaishi_flg = 0 Then
                    namida_kaishi_flg = 1
                    Y_Zahyo(4) = CadData(A, 2)
                    Y_Zahyo(5) = CadData(A, 4)
                End If
            ElseIf CadData(A, 0) = 14 And CadData(WWorkLine, 6) = 2 And CadData(A, 9) = CadData(WWorkLine, 9) And CadData(A, 1) = CadData(A, 3) And CadData(A, 1) = X_Zahyo(1) Then
                If Y_Zahyo(2) = CadData(A, 2) And Y_Zahyo(3) = CadData(A, 4) Then
                    Continue For
                End If
                If namida_owari_flg = 0 Then
                    namida_owari_flg = 1
                    Y_Zahyo(6) = CadData(A, 2)
                    Y_Zahyo(7) = CadData(A, 4)
                End If
            End If
        Next A

    End Sub

End Class
