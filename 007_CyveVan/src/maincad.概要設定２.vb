' Copies the overview-settings form into the shared calculation fields and reconciles
' floor-stiffness attributes in CadData with the special floor-ratio table. 概要設定２ reads many
' W-prefixed values, so those must be set before it runs. It also clamps and reformats some
' inputs, enables or greys the seismic coefficient boxes, and builds the combined surface-material
' row. The key handlers move focus among the three wall-spec element and ratio boxes. Up and Down
' wrap around and skip box ３ when it is disabled. Enter advances element → ratio → next element,
' and the ratio box accepts only digits, backspace and period.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits Form
#Region "概要設定２"
    Private Sub 概要設定２()
        ' On Error Resume Next skips any failing statement and continues. For example, if List風圧
        ' has no selected item, SelectedItem.ToString fails and HuatuRyoku keeps its previous
        ' value.
        On Error Resume Next
        ' Val returns 0 for blank or non-numeric text, so empty boxes are also reset to "1.00"
        ' before JisinBairituHyoji runs.
        If Val(Text地震地域係数.Text) < 1 Then
            Text地震地域係数.Text = "1.00"
        End If
        If Val(Textばらつき.Text) < 1 Then
            Textばらつき.Text = "1.00"
        End If
        Call JisinBairituHyoji()

        ' Fix truncates toward zero, so the grid keeps one decimal. For example, "91.07" becomes
        ' 910.7, then 910, then 91.0.
        GRID = Fix(Val(Text単位グリッド.Text) * 10) / 10
        GaiyoSetteiCHK = False  '概要設定ボタンの　クリック済み
        ' When FormNameChk is 0 the window title shows the project name; any other value shows
        ' FileName instead.
        If FormNameChk = 0 Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Text工事名称.Text
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If
        ' JisinRyoku uses indices 1 to 3 for the storeys, and index 0 is not written here.
        JisinRyoku(1) = Val(Label地震１階.Text)
        JisinRyoku(2) = Val(Label地震２階.Text)
        JisinRyoku(3) = Val(Label地震３階.Text)
        HuatuRyoku = Val(List風圧.SelectedItem.ToString)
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

        ' The working W-prefixed values are copied into the fields the calculation uses.
        YaneSyurui = WYaneSyurui
        Kaidate = WKaidate
        JibanSyurui = WJibanSyurui
        JibanBairitu = WJibanBairitu
        '地震地域係数と耐震性能のばらつき
        JisinTiikiKeisu = WJisinTiikiKeisu      '1:入力可能　0:入力不可能
        TaisinSeinoBaratuki = WTaisinSeinoBaratuki    '1:入力可能　0:入力不可能

        ' A flag of 1 sets JisinTiikiChk to 0 and lets DefJisinTiikiChk decide whether the box is
        ' editable and its group is black or grey. Any other flag sets JisinTiikiChk to 1 and
        ' always enables the box.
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

        ' Follows the same rule as the regional coefficient above, driven by DefTaisinBaratukiChk
        ' and group 10.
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


        ' Both boxes are overwritten with the copied flag values, so 1 is shown as "1.00" whatever
        ' was typed before.
        Text地震地域係数.Text = Format(JisinTiikiKeisu, "0.00")
        Textばらつき.Text = Format(TaisinSeinoBaratuki, "0.00")

        Koya3kaiChk = Check小屋裏利用.Checked '1:小屋裏利用　0:小屋裏無し
        ' KakuSunpo rows 0 to 2 come from the Text1xx, Text2xx and Text3xx boxes, with columns 0
        ' to 3 taken from the last digit.
        KakuSunpo(0, 0) = Val(Text100.Text)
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

        MitukeMensekiX(1) = Val(Text筋かい面Ｘ１.Text)
        MitukeMensekiX(2) = Val(Text筋かい面Ｘ２.Text)
        MitukeMensekiX(3) = Val(Text筋かい面Ｘ３.Text)
        MitukeMensekiY(1) = Val(Text筋かい面Ｙ１.Text)
        MitukeMensekiY(2) = Val(Text筋かい面Ｙ２.Text)
        MitukeMensekiY(3) = Val(Text筋かい面Ｙ３.Text)

        ' If neither radio button is checked, MensekiCHK keeps its previous value. The same
        ' applies to KyoyoHensinRitu below.
        If Radio簡易計算.Checked Then
            MensekiCHK = 0
        ElseIf Radio精算面積.Checked Then
            MensekiCHK = 1
        End If

        If Radio偏心３０.Checked Then
            KyoyoHensinRitu = 0.3                       '共用データ
        ElseIf Radio偏心１５.Checked Then
            KyoyoHensinRitu = 0.15
        End If

        If Check９００未満算定.Checked Then
            Miman900Chk = True
        Else
            Miman900Chk = False
        End If

        ' Ticking the damper box is not enough: with wall amount 1 at zero, the damper is turned
        ' off and both ratios are zeroed. When the box is unticked, the ratios and the name are
        ' left unchanged.
        If Check制震使用.Checked Then                          '制震のチェック
            DanperUMUchk = True
            DanperName = Text制震金具名.Text
            If Val(Text制震壁量１.Text) = 0 Then '制震壁量が入力してません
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
        TaiyoPanelRitu1 = Val(Text面積採用軽.Text)
        TaiyoPanelRitu2 = Val(Text面積採用重.Text)

        Call TokusyuKabeSeiri()


        TaiSinTokyu = WTaiSinTokyu
        TiikiKeisu = WTiikiKeisu '地域係数
        TasetuTiku = WTasetuTiku
        SekisetuHukasa = WSekisetuHukasa

        Dim i1 As Integer
        ' With TaiSinTokyu at 1, index 0 takes the first-floor seismic value. Index 2 becomes 0
        ' for Kaidate 0 or the second-floor value for Kaidate 1, and indices 1 and 3 are
        ' untouched. Otherwise indices 0 and 2 hold the roof values for floors 1 and 2, and
        ' indices 1 and 3 hold the snow values.
        If TaiSinTokyu = 1 Then                       '地震計算時の１、２、３階　の要求壁量
            For i1 = 0 To 3
                If Kaidate = 0 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1)
                    TaiSinKabeRyo(2) = 0
                ElseIf Kaidate = 1 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1)
                    TaiSinKabeRyo(2) = JisinRyoku(2)
                End If
            Next
        Else
            TaiSinKabeRyo(0) = Val(Label性能屋根壁量１階.Text)
            TaiSinKabeRyo(1) = Val(Label性能積雪壁量１階.Text)
            TaiSinKabeRyo(2) = Val(Label性能屋根壁量２階.Text)
            TaiSinKabeRyo(3) = Val(Label性能積雪壁量２階.Text)
        End If
        Seino_YaneSyurui = Seino_WYaneSyurui
        TaiHuTokyu = WTaiHuTokyu
        KijunHusoku = WKijunHusoku
        '   所要壁量(耐震性能確認に必要です)を求める
        '  壁量計算の為の、基準風圧力を求める
        If Label耐風壁量係数.Text = "" Then
            ' An empty coefficient label makes the wind requirement fall back to the pressure
            ' chosen in List風圧, with both floor coefficients set to zero.
            TaiHuKabeRyo = HuatuRyoku
            TaiHuatuKeisu1 = 0
            TaiHuatuKeisu2 = 0
        Else
            TaiHuKabeRyo = Val(Label耐風壁量係数.Text) '耐風要求壁量(所要壁量)を求める
            TaiHuatuKeisu1 = Val(Label風圧力係数１階.Text)
            TaiHuatuKeisu2 = Val(Label風圧力係数２階.Text)
        End If

        YaneKobai = Val(Text耐風屋根勾配.Text)

        JibanSyubetuKeisuChk = WJibanSyubetuKeisuChk
        '階高を求める
        If Val(Text階高平家.Text) > 100 Then KaiTakasa(0) = Val(Text階高平家.Text)
        ' Each height here and below is stored only when it is above 100. Blank or smaller entries
        ' keep whatever KaiTakasa, UtinoriTakasa and JUNTAITakasa already hold.
        If Val(Text階高１階.Text) > 100 Then KaiTakasa(1) = Val(Text階高１階.Text)
        If Val(Text階高２階.Text) > 100 Then KaiTakasa(2) = Val(Text階高２階.Text)
        '階の梁の太さを求める
        If Val(Text横架平家.Text) > 100 Then UtinoriTakasa(0) = Val(Text横架平家.Text)
        If Val(Text横架１階.Text) > 100 Then UtinoriTakasa(1) = Val(Text横架１階.Text)
        If Val(Text横架２階.Text) > 100 Then UtinoriTakasa(2) = Val(Text横架２階.Text)

        '  部材の高さを求める
        If Val(Text天井平家.Text) > 100 Then JUNTAITakasa(0) = Val(Text天井平家.Text)
        If Val(Text天井１階.Text) > 100 Then JUNTAITakasa(1) = Val(Text天井１階.Text)
        If Val(Text天井２階.Text) > 100 Then JUNTAITakasa(2) = Val(Text天井２階.Text)
        If Val(Text掃出高.Text) > 100 Then JUNTAITakasa(3) = Val(Text掃出高.Text)
        If Val(Text腰窓大.Text) > 100 Then JUNTAITakasa(4) = Val(Text腰窓大.Text)
        If Val(Text腰窓中.Text) > 100 Then JUNTAITakasa(5) = Val(Text腰窓中.Text)
        If Val(Text小窓高.Text) > 100 Then JUNTAITakasa(6) = Val(Text小窓高.Text)
        ' Rows 0 to 4 hold the material in column 0 and the ratio in column 1. Row 1 takes its
        ' material from a label rather than a text box.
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
        ' Row 5 combines two choices. The code's tens digit comes from the first group (1 or 2)
        ' and its units digit from the second (3, 4 or 5). For example, 準６２ with 準６４ gives code 24
        ' and ratio row1 + row3, so 2.5 + 1.0 = 3.5. If nothing in the second group is checked,
        ' row 5 is left unchanged.
        If Radio準６１.Checked Then
            If Radio準６３.Checked Then
                MenZaiSeino(5, 0) = 13
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(2, 1))
            ElseIf Radio準６４.Checked Then
                MenZaiSeino(5, 0) = 14
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(3, 1))
            ElseIf Radio準６５.Checked Then
                MenZaiSeino(5, 0) = 15
                MenZaiSeino(5, 1) = Val(MenZaiSeino(0, 1)) + Val(MenZaiSeino(4, 1))
            End If
        ElseIf Radio準６２.Checked Then
            If Radio準６３.Checked Then
                MenZaiSeino(5, 0) = 23
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(2, 1))
            ElseIf Radio準６４.Checked Then
                MenZaiSeino(5, 0) = 24
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(3, 1))
            ElseIf Radio準６５.Checked Then
                MenZaiSeino(5, 0) = 25
                MenZaiSeino(5, 1) = Val(MenZaiSeino(1, 1)) + Val(MenZaiSeino(4, 1))
            End If
        End If

        ' Each of the five special floor specs stores the spec name in column 0 and the ratio text
        ' in column 1.
        TokuYukaSiyo(0, 0) = Text床倍率仕様1.Text : TokuYukaSiyo(1, 0) = Text床倍率仕様2.Text : TokuYukaSiyo(2, 0) = Text床倍率仕様3.Text : TokuYukaSiyo(3, 0) = Text床倍率仕様4.Text : TokuYukaSiyo(4, 0) = Text床倍率仕様5.Text
        TokuYukaSiyo(0, 1) = Text床倍率1.Text : TokuYukaSiyo(1, 1) = Text床倍率2.Text : TokuYukaSiyo(2, 1) = Text床倍率3.Text : TokuYukaSiyo(3, 1) = Text床倍率4.Text : TokuYukaSiyo(4, 1) = Text床倍率5.Text
        For i1 = 0 To 4
            ' Positive ratios are truncated to two decimals, so "1.236" becomes 123.6, then 123,
            ' then 1.23, and the box then shows "1.23". Zero or negative entries stay exactly as
            ' typed.
            If Val(TokuYukaSiyo(i1, 1)) > 0 Then TokuYukaSiyo(i1, 1) = Fix(Val(TokuYukaSiyo(i1, 1)) * 100) / 100
        Next i1
        If Val(TokuYukaSiyo(0, 1)) > 0 Then Text床倍率1.Text = Format(Val(TokuYukaSiyo(0, 1)), "0.00")
        If Val(TokuYukaSiyo(1, 1)) > 0 Then Text床倍率2.Text = Format(Val(TokuYukaSiyo(1, 1)), "0.00")
        If Val(TokuYukaSiyo(2, 1)) > 0 Then Text床倍率3.Text = Format(Val(TokuYukaSiyo(2, 1)), "0.00")
        If Val(TokuYukaSiyo(3, 1)) > 0 Then Text床倍率4.Text = Format(Val(TokuYukaSiyo(3, 1)), "0.00")
        If Val(TokuYukaSiyo(4, 1)) > 0 Then Text床倍率5.Text = Format(Val(TokuYukaSiyo(4, 1)), "0.00")

        Dim K1 As Integer
        K1 = 0
        ' Only CadData entries of type 13 whose column 10 is at least 22 are checked. The special
        ' spec index is column 10 minus 22, so 22 maps to spec 0 and 26 to spec 4. If that spec
        ' has no name or a zero ratio, the entry is reset to number 21 with ratio 0. Otherwise
        ' column 6 receives the spec's ratio.
        For i1 = 1 To LineCount
            If CadData(i1, 0) = 13 And Val(CadData(i1, 10)) - 1 >= 21 Then
                If TokuYukaSiyo(Val(CadData(i1, 10)) - 22, 0) = "" Or Val(TokuYukaSiyo(Val(CadData(i1, 10)) - 22, 1)) = 0 Then
                    CadData(i1, 6) = 0
                    CadData(i1, 10) = 21
                    K1 = 1
                Else
                    CadData(i1, 6) = TokuYukaSiyo(Val(CadData(i1, 10)) - 22, 1)
                End If
            End If
        Next
        ' A single warning is shown after the loop, no matter how many entries were reset.
        If K1 = 1 Then
            MessageBox.Show( _
                "入力されている床剛性の、特殊床倍率が、" & vbCr & _
                "削除されましたので、剛性番号が付いて" & vbCr & _
                "いない領域が、発生しました。" & vbCr & vbCr & _
                "属性編集が、必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Up wraps to box ３, or to ２ when ３ is disabled, and Down goes to ２. Left and Right have no
    ''' action, so they keep their normal caret movement. Setting Handled stops the default
    ''' processing of the arrow key.
    ''' </summary>
    Private Sub Text壁仕倍率１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕倍率１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                If Text壁仕倍率３.Enabled = True Then
                    Text壁仕倍率３.Focus()
                Else
                    Text壁仕倍率２.Focus()
                End If

                e.Handled = True
            Case Keys.Left
            Case Keys.Right
            Case Keys.Down
                Text壁仕倍率２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up goes to box １. Down goes to ３, or wraps back to １ when ３ is disabled.
    ''' </summary>
    Private Sub Text壁仕倍率２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕倍率２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text壁仕倍率１.Focus()
                e.Handled = True
            Case Keys.Left
            Case Keys.Right
            Case Keys.Down
                If Text壁仕倍率３.Enabled = True Then
                    Text壁仕倍率３.Focus()
                Else
                    Text壁仕倍率１.Focus()
                End If
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Box ３ is reachable only when enabled. Down wraps to box １.
    ''' </summary>
    Private Sub Text壁仕倍率３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕倍率３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text壁仕倍率２.Focus()
                e.Handled = True
            Case Keys.Left
            Case Keys.Right
            Case Keys.Down
                Text壁仕倍率１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same wrap rules as the ratio boxes, applied to the element boxes.
    ''' </summary>
    Private Sub Text壁仕要素１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕要素１.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                If Text壁仕要素３.Enabled = True Then
                    Text壁仕要素３.Focus()
                Else
                    Text壁仕要素２.Focus()
                End If
                e.Handled = True
            Case Keys.Left
            Case Keys.Right
            Case Keys.Down
                Text壁仕要素２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter (&amp;HD) moves along the row from the element box to its ratio box and is consumed.
    ''' </summary>
    Private Sub Text壁仕要素１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕要素１.KeyPress
        If e.KeyChar = Chr(&HD) Then
            Text壁仕倍率１.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps to the next row's element box. Other keys are limited to digits, backspace
    ''' (&amp;H8) and period, and everything else is discarded. More than one period can still be
    ''' typed.
    ''' </summary>
    Private Sub Text壁仕倍率１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕倍率１.KeyPress
        If e.KeyChar = Chr(&HD) Then
            Text壁仕要素２.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar = Chr(&H8) Then
            ElseIf e.KeyChar = "." Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Down goes to element box ３, or wraps to １ when ３ is disabled.
    ''' </summary>
    Private Sub Text壁仕要素２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕要素２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text壁仕要素１.Focus()
                e.Handled = True
            Case Keys.Left
            Case Keys.Right
            Case Keys.Down
                If Text壁仕要素３.Enabled = True Then
                    Text壁仕要素３.Focus()
                Else
                    Text壁仕要素１.Focus()
                End If
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to ratio box ２, continuing the element → ratio order.
    ''' </summary>
    Private Sub Text壁仕要素２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕要素２.KeyPress
        If e.KeyChar = Chr(&HD) Then
            Text壁仕倍率２.Focus()
            e.Handled = True
        End If
    End Sub
End Class
