Imports CyveVan
Imports CyveVan.Module1

Public Class YukaBairituTests

    Private Main As maincad

    Public Sub New()
        ' Each test builds a fresh instance, so the shared module-level drawing and counters are
        ' reset here. Without the reset, one test's rows would leak into the next.
        Main = Cad.Shown()
        LineCount = 0 : YukaGoseiCount = 0 : Kaidate = 0 : YukaBairituChk = False
        KabeSenCount1X = 0 : KabeSenCount1Y = 0
    End Sub

    ' 耐力壁線 (番号, 位置, 長さの始点, 長さ mm, 9列の区分)
    Private Sub Sen(ByVal KS(,) As Object, ByVal r As Integer, ByVal id As Integer, ByVal ichi As Double, ByVal kaisi As Double, ByVal nagasa As Double, ByVal kubun As Integer)
        KS(r, 0) = id : KS(r, 1) = ichi : KS(r, 11) = kaisi : KS(r, 5) = nagasa / 10 : KS(r, 9) = kubun
    End Sub

    Private Sub Line(ByVal syurui As Integer, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, Optional ByVal c9 As Object = 0)
        ' Rows are appended after the current LineCount, starting at row 1 after the constructor's
        ' reset.
        LineCount += 1
        ' All sixteen columns are zeroed first, so a reused row keeps no values from an earlier
        ' test.
        For j = 0 To 15
            CadData(LineCount, j) = 0
        Next
        CadData(LineCount, 0) = syurui : CadData(LineCount, 1) = x1 : CadData(LineCount, 2) = y1 : CadData(LineCount, 3) = x2 : CadData(LineCount, 4) = y2 : CadData(LineCount, 8) = 1 : CadData(LineCount, 9) = c9
    End Sub

    ' 床剛性（種類13）の長方形：グループ g、床倍率、仕様番号
    Private Sub Yuka(ByVal g As Integer, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal bairitu As Double, ByVal siyo As Object)
        ' The first corner is repeated at the end, so pairs k and k+1 give the four closed edges.
        ' For (0,0)-(5460,3640) the edges are (0,0)-(5460,0), (5460,0)-(5460,3640),
        ' (5460,3640)-(0,3640) and (0,3640)-(0,0).
        Dim p = {x1, y1, x2, y1, x2, y2, x1, y2, x1, y1}
        For k = 0 To 3
            Line(13, p(k * 2), p(k * 2 + 1), p(k * 2 + 2), p(k * 2 + 3), g)
            ' These columns are set after Line returns, because Line zeroes the row it has just
            ' written.
            CadData(LineCount, 6) = bairitu : CadData(LineCount, 10) = siyo
        Next
        ' Keeps the highest group number drawn so far. With groups 1 and 2 in the second test, it
        ' ends at 2.
        YukaGoseiCount = Math.Max(YukaGoseiCount, g)
    End Sub

    ' １階Ｘ方向 Y=0 と Y=3640 の耐力壁線、間に床 5460×3640（仕様3、床倍率1.0）と鋼製火打 4本
    Private Sub Hitokukaku()
        Sen(TairyokuKabeSen1X, 0, 1, 0, 0, 5460, 1)
        Sen(TairyokuKabeSen1X, 1, 2, 3640, 0, 5460, 2)
        KabeSenCount1X = 2
        Yuka(1, 0, 0, 5460, 3640, 1.0, 3)
        Line(12, 100, 500, 500, 100) : Line(12, 5360, 500, 4960, 100)
        Line(12, 100, 3140, 500, 3540) : Line(12, 5360, 3140, 4960, 3540)
        Seino_CE(1) = 0.17
        YukaBairituSantei()
    End Sub

    <Fact>
    Public Sub FloorRatio_OfOneZoneBetweenTwoWallLines()
        Hitokukaku()
        ' One result row is written per wall line, and the last row carries only the line number.
        Assert.Equal(2, CInt(YukaBairituCount1X))
        ' Ｘ方向は位置の大きい方から：行0 が Y=3640 の線、次の線までの区画 X1
        Assert.Equal({2, 3640}, {CInt(YukaBairituKeisan1X(0, 0)), CInt(YukaBairituKeisan1X(0, 1))})
        ' 面積 5.46×3.64＝19.87㎡、火打1本 4.97㎡ ≦ 5 ⇒ 仕様27 床倍率0.24
        ' 平均存在床倍率 1.0＋0.24＝1.24、必要床倍率 0.17×3.64＝0.62、距離4m以下の接合部 0.7
        Assert.Equal({"X1", "3640", "19.87", "4", "4.97", "27", "0.24", "3", "1.24", "0.62", "OK", "0.7"},
                     {3, 9, 4, 5, 6, 7, 8, 16, 24, 25, 26, 27}.Select(Function(c) CStr(YukaBairituKeisan1X(0, c))).ToArray())
        ' 最後の線は名前だけ
        Assert.Equal({1, 0}, {CInt(YukaBairituKeisan1X(1, 0)), CInt(YukaBairituKeisan1X(1, 9))})
    End Sub

    ' Ｙ方向：X=0,2000(壁線でない),5000,10000。X 0～5000 に床２種類（倍率2.0 長さ2000、0.5 長さ1000）、5000～10000 は床なし
    <Fact>
    Public Sub FloorRatio_MeanOfTwoFloors_LongSpanJoint_OpenZone_AndSkippedLine()
        ' The rows are given out of position order on purpose. The assertions show that the
        ' results come back sorted by ascending X, unlike the X direction.
        Sen(TairyokuKabeSen1Y, 0, 4, 10000, 0, 3000, 1)
        Sen(TairyokuKabeSen1Y, 1, 1, 0, 0, 3000, 1)
        Sen(TairyokuKabeSen1Y, 2, 2, 2000, 0, 3000, 3)
        Sen(TairyokuKabeSen1Y, 3, 3, 5000, 0, 3000, 2)
        KabeSenCount1Y = 4
        Yuka(1, 0, 0, 5000, 2000, 2.0, 1)
        Yuka(2, 0, 2000, 5000, 3000, 0.5, 7)
        Seino_CE(1) = 0.2
        YukaBairituSantei()
        Assert.Equal(3, CInt(YukaBairituCount1Y))
        Assert.Equal({1, 3, 4}, {CInt(YukaBairituKeisan1Y(0, 0)), CInt(YukaBairituKeisan1Y(1, 0)), CInt(YukaBairituKeisan1Y(2, 0))})
        ' (2.0×2000＋0.5×1000)／3000＝1.5、必要 0.2×5＝1.0、距離5m＞4m ⇒ 1.5×5×0.185＝1.39
        Assert.Equal({"1", "7", "0", "1.5", "1", "OK", "1.39"}, {16, 20, 5, 24, 25, 26, 27}.Select(Function(c) CStr(YukaBairituKeisan1Y(0, c))).ToArray())
        ' 床のない区画は吹抜等、存在0で NG、接合部は 0.7
        Assert.Equal({"吹抜等", "0", "NG", "0.7"}, {16, 24, 26, 27}.Select(Function(c) CStr(YukaBairituKeisan1Y(1, c))).ToArray())
        ' 床仕様の欄は使用済みの印に読まれる
        KaiHyoji = 0
        YukaSiyoBangoSantei()
        ' Val reads an unmarked entry, such as the unused specification 3, as 0.
        Assert.Equal({1, 1, 0}, {CInt(YukaSiyoBango(1)), CInt(YukaSiyoBango(7)), CInt(Val(YukaSiyoBango(3)))})
    End Sub

    ' 結果画面（KekkaFormChk 1）を床倍率の表で開く：Load が耐力壁線と床倍率を算定して表を描く
    <Fact>
    Public Sub SetugoKekka_FloorRatioSheet_DrawsTheZoneRow()
        SinCount = 2
        For f = 1 To 2
            ' Columns 2 and 4 are equal, so each grid line is horizontal: one at Y=0 and one at
            ' Y=3640, running far past the floor on both sides.
            SinData(f, 0) = 2 : SinData(f, 1) = -100000 : SinData(f, 3) = 100000 : SinData(f, 2) = (f - 1) * 3640 : SinData(f, 4) = SinData(f, 2)
            SinData(f, 8) = 1 : SinData(f, 9) = f : SinData(f, 12) = 5460 : SinData(f, 16) = 0
        Next
        Yuka(1, 0, 0, 5460, 3640, 1.0, 3)
        ' 床区画（種類14）がないと床倍率の表は選べない
        Dim p = {0, 0, 5460, 0, 5460, 3640, 0, 3640, 0, 0}
        For k = 0 To 3
            ' The zone outline carries group 1 in column 9 and the value 1 in column 6.
            Line(14, p(k * 2), p(k * 2 + 1), p(k * 2 + 2), p(k * 2 + 3), 1)
            CadData(LineCount, 6) = 1
        Next
        YukaKukakuCount = 1
        Seino_CE(1) = 0.17
        KekkaFormChk = 1 : SetugoKekkaGamen(1, 5) = 2 : Kaisu = 1 : HozonCHK = False
        ' Three OK answers are queued for the dialogs that the form's Load may raise.
        Dialogs.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Dim f1 = CyveVan.My.MyProject.Forms.SetugoKekka
        f1.Show()
        ' Lets the shown form handle its pending messages before its picture and arrays are read.
        Application.DoEvents()
        Assert.Equal("床倍率及び床梁・小屋梁の接合部のチェック", f1.Text)
        Assert.Equal({"X1", "1", "0.62"}, {3, 24, 25}.Select(Function(c) CStr(YukaBairituKeisan1X(0, c))).ToArray())
        Dim b = DirectCast(f1.PictureBox1.Image, Bitmap)
        ' 区画 X1 の行（y≒95）の (8) 必要床倍率の欄に字がある、最後の線の下にはない
        Assert.True(Kuro(b, 466, 532, 88, 102))
        Assert.False(Kuro(b, 466, 532, 104, 111))
        f1.Close()
    End Sub

    ''' <summary>
    ''' Returns True as soon as any pixel in the inclusive rectangle (x1..x2, y1..y2) has brightness
    ''' under 0.5. It scans column by column and returns False only if every pixel is light.
    ''' </summary>
    Private Function Kuro(ByVal b As Bitmap, ByVal x1 As Integer, ByVal x2 As Integer, ByVal y1 As Integer, ByVal y2 As Integer) As Boolean
        For x = x1 To x2
            For y = y1 To y2
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

End Class
