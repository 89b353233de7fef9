' Checks wall ratios and adds wall segments to CadData, with the brace codes that the frame print
' reads back from column 10. 壁線書込 runs 壁倍率算定 first. That call either rejects the input or fills
' the globals KabeBairitu, KabeBairitu2 and SujikaiSyurui. 壁線書込 then adds the row and sets its
' direction in column 12, and only after that calls 筋かい種類算定, which reads that column to set
' SujikaiHoko, SujikaiSyurui2 and SujikaiSyurui3. The row is built from the shared globals
' LineCount, PX1, PY1, PX3, PY3, Kaisu and WorkStyle, so these must be set before the call.
Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    '　機能：特殊壁・ユーザーの壁の倍率（KabeBairitu、KabeBairitu2）と筋かい（SujikaiSyurui）
    '　引数：Kabe = 盤面の壁の WorkStyle（34 特殊壁、40～59 ユーザーの壁）
    '　　　　Bairitu = 特殊壁の倍率（盤面は Text特壁倍率、数値入力は SutiNyurokuData(14)）
    'return：False = 壁倍率エラー
    '　備考：壁線書込と数値入力（YukaKabeSutiNyuryoku）、属性編集の設定（特殊Ａ～Ｔ）の共通部分
    '----------------------------------------------------------------------
    Friend Function 壁倍率算定(ByVal Kabe As Integer, ByRef Bairitu As Object) As Boolean
        Dim A As Single

        ' A wall of any other WorkStyle goes straight to Return True and leaves KabeBairitu,
        ' KabeBairitu2 and SujikaiSyurui unchanged. For the ratio walls (8 to 17), KabeBairitu
        ' must therefore already hold their ratio when 壁線書込 stores it.
        If Kabe = 34 Or (Kabe > 39 And Kabe < 60) Then '特殊壁又はユーザーの壁
            ' For the plain special wall, SujikaiSyurui is an input here: it is the brace already
            ' selected, and the tests below reject ratios too small for it.
            If Kabe = 34 Then
                A = Val(Bairitu)
                If A = 0 Then
                    MessageBox.Show("特殊壁の壁倍率が、入力されていないか" & Chr(13) & _
                    "ゼロが入力されています。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                ' Each test rejects before anything is stored, so the global ratios keep their old
                ' values. For example, A = 3.5 with SujikaiSyurui = 6 passes the first three tests
                ' and fails at A < 4.
                If A < 1.5 And SujikaiSyurui >= 1 Then
                    MessageBox.Show("特殊壁の壁倍率が、選択された筋かいより小さい為、無視します。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                If A < 2 And SujikaiSyurui >= 3 Then
                    MessageBox.Show("特殊壁の壁倍率が、選択された筋かいより小さい為、無視します。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                If A < 3 And (SujikaiSyurui = 3 Or SujikaiSyurui = 6 Or SujikaiSyurui = 7 Or SujikaiSyurui = 9) Then
                    MessageBox.Show("特殊壁の壁倍率が、選択された筋かいより小さい為、無視します。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                If A < 4 And (SujikaiSyurui = 6 Or SujikaiSyurui = 9) Then
                    MessageBox.Show("特殊壁の壁倍率が、選択された筋かいより小さい為、無視します。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                If A < 5 And SujikaiSyurui = 9 Then
                    MessageBox.Show("特殊壁の壁倍率が、選択された筋かいより小さい為、無視します。" & Chr(13) & Chr(13) & _
                    "もう一度、入力してください。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo 1120
                End If
                ' Values above 5.0 are clamped, and the typed ratio is rewritten to match
                ' before the ratio is stored.
                If Val(Bairitu) > 5.0 Then
                    MessageBox.Show("壁倍率は、5.0迄です。" & Chr(13) & Chr(13) & _
                    "壁倍率を、5.0とします。", "壁倍率エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Bairitu = "5.0"
                    A = 5.0
                End If
                ' Truncates to two decimals. The 0.01 absorbs the Single rounding of A: 2.3 held
                ' as 2.2999999 gives 229.99998 + 0.01, Fix 230 and ratio 2.3, where Fix alone
                ' would give 2.29.
                KabeBairitu = Fix(A * 100 + 0.01) / 100
                ' The plain special wall has no ratio over 5 (capped at 5.0 above).
                KabeBairitu2 = 0
            Else
                ' User walls read row Kabe − 40 of KabeYoso (WorkStyle 40 is row 0 and 59 is row
                ' 19). Column 6 is the ratio, column 7 the brace kind, and columns 8, 9 and 13
                ' decide the second ratio.
                KabeBairitu = Val(KabeYoso(Kabe - 40, 6))
                ' Column 8 is used when TokusyuKabeNkeisanChk is on, column 8 exceeds 5.0 and
                ' column 9 is 0. Otherwise column 13 is used when column 9 is 1 and column 13
                ' exceeds column 6. In all other cases the second ratio is 0. For example, columns
                ' 6, 9 and 13 = 3, 1 and 6 give KabeBairitu 3 and KabeBairitu2 6.
                If (TokusyuKabeNkeisanChk = True And Val(KabeYoso(Kabe - 40, 8)) > 5.0) And Val(KabeYoso(Kabe - 40, 9)) = 0 Then
                    KabeBairitu2 = Val(KabeYoso(Kabe - 40, 8))
                ElseIf ((Val(KabeYoso(Kabe - 40, 9)) = 1 And Val(KabeYoso(Kabe - 40, 6)) < Val(KabeYoso(Kabe - 40, 13)))) Then
                    KabeBairitu2 = Val(KabeYoso(Kabe - 40, 13))
                Else
                    KabeBairitu2 = 0
                End If
                ' A zero or negative column 7 clears the brace, so an earlier selection does not
                ' carry over to a user wall.
                If Val(KabeYoso(Kabe - 40, 7)) > 0 Then '筋かいがあった場合
                    SujikaiSyurui = Val(KabeYoso(Kabe - 40, 7))
                Else
                    SujikaiSyurui = 0
                End If
            End If
        End If
        Return True
1120:
        Return False
    End Function

    '----------------------------------------------------------------------
    '　機能：壁の書込（PX1,PY1 から PX3,PY3 の壁を CadData に追加）
    'return：False = 壁倍率エラーで書き込まない
    '　備考：数値入力（線分等属性移動設定）と盤面クリックの共通部分
    '----------------------------------------------------------------------
    Private Function 壁線書込() As Boolean
        ' On rejection nothing is added and LineCount is unchanged. The text box is passed ByRef,
        ' so a ratio clamped to 5.0 reaches it.
        If Not 壁倍率算定(WorkStyle, Text特壁倍率.Text) Then Return False

        ' Type 4 is the wall code that the frame print pairs with columns and gives a panel.
        LineCount = LineCount + 1 'データの数
        CadData(LineCount, 0) = 4
        LineNyuryoku()

        ' Coordinates are compared after truncating to one decimal, so 100.04 and 100.09
        ' count as equal.
        If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then '始点、終点の方向
            CadData(LineCount, 12) = 1
        ElseIf Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
            CadData(LineCount, 12) = 2
        ElseIf Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
            CadData(LineCount, 12) = 3
        Else
            CadData(LineCount, 12) = 4
        End If
        CadData(LineCount, 5) = 0
        CadData(LineCount, 6) = 2
        CadData(LineCount, 8) = Kaisu
        筋かい種類算定(WorkStyle)
        CadData(LineCount, 10) = SujikaiSyurui2
        ' Special and user walls are marked with 20 in column 7 and keep both ratios, the user
        ' wall number (column 15) and the brace kind (column 11).
        If WorkStyle = 34 Or (WorkStyle > 39 And WorkStyle < 60) Then
            CadData(LineCount, 7) = 20
            CadData(LineCount, 9) = KabeBairitu
            CadData(LineCount, 13) = KabeBairitu2
            CadData(LineCount, 15) = SujikaiSyurui3
            If SujikaiHoko = 1 Then
                CadData(LineCount, 11) = SujikaiSyurui
            Else
                ' When SujikaiHoko is 2, brace kinds 1, 4 and 7 are stored as 2, 5 and 8; all
                ' other kinds are stored unchanged.
                If SujikaiSyurui = 1 Then
                    CadData(LineCount, 11) = 2
                ElseIf SujikaiSyurui = 4 Then
                    CadData(LineCount, 11) = 5
                ElseIf SujikaiSyurui = 7 Then
                    CadData(LineCount, 11) = 8
                Else
                    CadData(LineCount, 11) = SujikaiSyurui
                End If
            End If
        Else
            ' Ratio walls store WorkStyle + 2 in column 7, so WorkStyle 8 gives 10.
            CadData(LineCount, 7) = WorkStyle + 2
            CadData(LineCount, 9) = KabeBairitu
        End If
        Return True
    End Function

    '----------------------------------------------------------------------
    '　機能：筋かいの向き（SujikaiHoko）と種類（SujikaiSyurui2 = CadData 10 列、SujikaiSyurui3 = 15 列）
    '　引数：Kabe = 盤面の壁の WorkStyle（8～17 倍率の壁、34 特殊壁、40～59 ユーザーの壁）
    '　備考：壁線書込と数値入力（YukaKabeSutiNyuryoku）の共通部分。方向（12 列）は書込済
    '----------------------------------------------------------------------
    Private Sub 筋かい種類算定(ByVal Kabe As Integer)
        ' SujikaiHoko is 1 when the start is lower on the main axis, X for directions 1 and 3,
        ' Y for 2 and 4. For example, PX1 = 100 and PX3 = 50 on one Y gives column 12 = 1 and
        ' SujikaiHoko = 2.
        If CadData(LineCount, 12) = 1 Or CadData(LineCount, 12) = 3 Then
            SujikaiHoko = IIf(PX1 < PX3, 1, 2)
        Else
            SujikaiHoko = IIf(PY1 < PY3, 1, 2)
        End If
        ' Special and user walls get code 30. SujikaiSyurui3 numbers the user wall from 1
        ' (WorkStyle 40) to 20 (WorkStyle 59) and is 0 for the plain special wall.
        If Kabe = 34 Or (Kabe > 39 And Kabe < 60) Then
            SujikaiSyurui2 = 30
            If Kabe = 34 Then
                SujikaiSyurui3 = 0
            Else
                SujikaiSyurui3 = Kabe - 39
            End If
        Else
            SujikaiSyurui3 = 0
            ' Other walls take their column 10 code from the exact ratio. In the frame print, 4 is
            ' hatching only, 3 and 7 draw both diagonals, 5 and 1 draw one diagonal, 6 and 2 the
            ' other, and 20 and 30 draw no marks. For example, ratio 3.5 with SujikaiHoko 2 gives
            ' 6.
            If KabeBairitu = 0.5 Then
                SujikaiSyurui2 = 20
            ElseIf KabeBairitu = 2.5 Then
                SujikaiSyurui2 = 4
            ElseIf KabeBairitu = 3.5 Then
                If SujikaiHoko = 1 Then
                    SujikaiSyurui2 = 5
                Else
                    SujikaiSyurui2 = 6
                End If
            ElseIf KabeBairitu = 4 Then
                SujikaiSyurui2 = 3
            ElseIf KabeBairitu = 4.5 Then
                SujikaiSyurui2 = 7
            ElseIf KabeBairitu = 5 Then
                SujikaiSyurui2 = 3
            Else
                If SujikaiHoko = 1 Then
                    SujikaiSyurui2 = 1
                Else
                    SujikaiSyurui2 = 2
                End If
            End If
        End If
    End Sub

End Class
