' Marks which registered numbers are already in use for the floor selected by KaiHyoji (0 or 1),
' and finds where each of two floor division lines crosses the CAD lines. The first two methods
' scan the X and Y floor-ratio tables (YukaBairituKeisan…) for that floor, read a number from
' fixed columns and set the matching entry of HiutiSiyoBango or YukaSiyoBango to 1.
' YukaKukakuHaniSantei takes the two lines stored in XWidth3/YWidth3 and intersects each with the
' type-14 CAD lines on floor SanteiKai. For each line it keeps at most two crossing points, in
' XWidth1/YWidth1 or XWidth2/YWidth2, and their counts in LLL and MMM.
Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1

    ''' <summary>
    ''' The 1/2 suffix matches KaiHyoji 0/1 below. Each count bounds rows 0 to count-1 of the
    ''' matching YukaBairituKeisan array, so a count of 0 skips that array.
    ''' </summary>
    Public YukaBairituCount1X As Object      'X方向の床倍率データカウント
    Public YukaBairituCount2X As Object      'X方向の床倍率データカウント
    Public YukaBairituCount1Y As Object      'Y方向の床倍率データカウント
    Public YukaBairituCount2Y As Object      'Y方向の床倍率データカウント

    ''' <summary>
    ''' Column 7 holds the number plus 20, so "23" marks HiutiSiyoBango(3). Any KaiHyoji other than
    ''' 0 or 1 changes nothing, and entries are only ever set to 1 here, never cleared.
    ''' </summary>
    Public Sub HiutiSiyoBangoSantei()
        Dim KK As Integer
        If KaiHyoji = 0 Then
            For KK = 0 To YukaBairituCount1X - 1
                ' Val gives 0 for empty or non-numeric text, so such rows fail the test and are
                ' skipped.
                If Val(YukaBairituKeisan1X(KK, 7)) > 20 Then            '火打時の余長部分の登録されている番号
                    HiutiSiyoBango(Val(YukaBairituKeisan1X(KK, 7)) - 20) = 1 '使用済みの1にする
                End If
            Next KK
            For KK = 0 To YukaBairituCount1Y - 1
                If Val(YukaBairituKeisan1Y(KK, 7)) > 20 Then            '火打時の余長部分の登録されている番号
                    HiutiSiyoBango(Val(YukaBairituKeisan1Y(KK, 7)) - 20) = 1 '使用済みの1にする
                End If
            Next KK
        ElseIf KaiHyoji = 1 Then
            For KK = 0 To YukaBairituCount2X - 1
                If Val(YukaBairituKeisan2X(KK, 7)) > 20 Then            '火打時の余長部分の登録されている番号
                    HiutiSiyoBango(Val(YukaBairituKeisan2X(KK, 7)) - 20) = 1 '使用済みの1にする
                End If
            Next KK
            For KK = 0 To YukaBairituCount2Y - 1
                If Val(YukaBairituKeisan2Y(KK, 7)) > 20 Then            '火打時の余長部分の登録されている番号
                    HiutiSiyoBango(Val(YukaBairituKeisan2Y(KK, 7)) - 20) = 1 '使用済みの1にする
                End If
            Next KK
        End If
    End Sub

    ''' <summary>
    ''' Reads columns 16 and 20 of each X and Y row for the chosen floor and marks the leading
    ''' number of each in YukaSiyoBango. Other KaiHyoji values do nothing.
    ''' </summary>
    Public Sub YukaSiyoBangoSantei()
        Dim str0 As String
        Dim str1 As String
        Dim KK As Integer
        str1 = ""
        If KaiHyoji = 0 Then
            For KK = 0 To YukaBairituCount1X - 1
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan1X(KK, 16)
                ' Empty cells and "吹抜等" leave str0 empty, so the check below rejects them.
                If str1 <> "" And str1 <> "吹抜等" Then
                    ' Only the text before the first "+" counts: "12+3" gives "12".
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                ' Only values from 1 to 25 are stored. "0", "26" and non-numeric text are ignored,
                ' so the index stays inside that range.
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
                str0 = ""
                str1 = ""
                ' Column 20 goes through the same steps as column 16, with str0 and str1 cleared
                ' first so the previous result cannot carry over.
                str1 = YukaBairituKeisan1X(KK, 20)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
            Next KK

            ' Same two-column handling for the Y-direction rows of floor 1.
            For KK = 0 To YukaBairituCount1Y - 1
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan1Y(KK, 16)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan1Y(KK, 20)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If

            Next KK
        ElseIf KaiHyoji = 1 Then
            ' Floor 2 uses the same steps on the 2X and 2Y tables.
            For KK = 0 To YukaBairituCount2X - 1
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan2X(KK, 16)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan2X(KK, 20)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
            Next KK
            For KK = 0 To YukaBairituCount2Y - 1
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan2Y(KK, 16)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
                str0 = ""
                str1 = ""
                str1 = YukaBairituKeisan2Y(KK, 20)
                If str1 <> "" And str1 <> "吹抜等" Then
                    If InStr(str1, "+") > 0 Then
                        str0 = Left(str1, InStr(str1, "+") - 1)
                    Else
                        str0 = str1
                    End If
                End If
                If str0 <> "" And Val(str0) > 0 And Val(str0) < 26 Then
                    YukaSiyoBango(Val(str0)) = 1    '取込み済みに1を設定
                End If
            Next KK
        End If
    End Sub

    ''' <summary>
    ''' Treats each division line as unbounded and intersects it with every matching CAD segment. A
    ''' point is kept only when it lies strictly inside the segment's own X and Y range.
    ''' </summary>
    Public Sub YukaKukakuHaniSantei()
        Dim a1 As Double
        Dim a2 As Double
        Dim b1 As Double
        Dim b2 As Double
        Dim p1(1) As Double
        Dim Det As Double
        Dim Eps As Double
        Dim Dx1, Dy1 As Double
        Dim Dx2, Dy2 As Double
        Dim p2(1) As Double
        Dim X1, Y1, X2, Y2 As Object
        Dim Xs, Ys, Xe, Ye As Object
        Dim LL, J0 As Integer
        Dim II As Integer
        Dim uc As Integer
        Dim SST As Integer
        ' LLL and MMM end up holding how many points (0 to 2) were recorded for the first and
        ' second line.
        LLL = 0 '開口と重なった新しく追加した区画線の線データカウント(1)
        MMM = 0 '開口と重なった新しく追加した区画線の線データカウント(2)
        J0 = 0  '開口と重なった新しく追加した区画線の線データカウント(3)

        ' The reset makes a line with fewer than two hits leave zeros instead of the previous
        ' run's points. Only indexes 0 and 1 are written below.
        For LL = 0 To 3
            XWidth1(LL) = 0     '床区画用(1)のXデータ座標リセット
            YWidth1(LL) = 0     '        (1)のYデータ座標リセット
            XWidth2(LL) = 0     '床区画用(2)のXデータ座標リセット
            YWidth2(LL) = 0     '        (2)のYデータ座標リセット
        Next LL

        Eps = 0.000001
        ' uc = 0 uses XWidth3/YWidth3 entries 0 and 1 as the line's end points, and uc = 1 uses
        ' entries 2 and 3.
        For uc = 0 To 1 '１方向目か２方向目か(X方向Y方向)
            SST = 0
            X1 = XWidth3(uc * 2)        '床区画線の始点X座標
            Y1 = YWidth3(uc * 2)        '床区画線の始点Y座標
            X2 = XWidth3(uc * 2 + 1)    '床区画線の終点X座標
            Y2 = YWidth3(uc * 2 + 1)    '床区画線の終点Y座標
            Dx1 = X2 - X1
            Dy1 = Y2 - Y1
            ' Line in the form a1*x + b1*y + p1(0) = 0. For (0,500)-(1000,500) this gives a1 = 0,
            ' b1 = 1000, p1(0) = -500000.
            a1 = -Dy1
            b1 = Dx1
            p1(0) = X1 * Y2 - X2 * Y1
            ''''床範囲の算定''''
            '１方向目の区画線が他の２方向目に表示されてる区画線とどのように重なってるか調べる
            For II = 1 To YukaKukakuCount
                ' Only type-14 lines on floor SanteiKai belonging to division II are used, taken
                ' in order of II and then LL.
                For LL = 1 To LineCount    '１つの座標をX方向,Y方向として最後のラインまでを指定する
                    If CadData(LL, 0) = 14 And CadData(LL, 8) = SanteiKai And CadData(LL, 9) = II Then  '座標の場合且つX方向Y方向の区画線の時（先頭に入力された区画線のみ）
                        Xs = CadData(LL, 1) : Ys = CadData(LL, 2) : Xe = CadData(LL, 3) : Ye = CadData(LL, 4)
                        '１座標の２種類の区画線の角度計算
                        Dx2 = Xe - Xs
                        Dy2 = Ye - Ys
                        a2 = -Dy2
                        b2 = Dx2
                        p1(1) = Xs * Ye - Xe * Ys
                        ' Cramer's rule on the two line equations. For segment (300,0)-(300,900):
                        ' a2 = -900, b2 = 0, p1(1) = 270000, Det = 900000, giving the point
                        ' (300,500).
                        Det = a1 * b2 - a2 * b1
                        ' A near-zero determinant means the lines are parallel and have no single
                        ' crossing point, so the division would blow up.
                        If System.Math.Abs(Det) < Eps Then   '2直線が平行だったら何もしない
                        Else        '2直線の交点を求める
                            ' Fix truncates toward zero, so 299.7 becomes 299 before the range
                            ' test.
                            p2(0) = Fix((b1 * p1(1) - b2 * p1(0)) / Det)                    '１座標の調べてる区画線との交点座標
                            p2(1) = Fix((a2 * p1(0) - a1 * p1(1)) / Det)                    '１座標の調べてる区画線との交点座標
                            ' The bounds are exclusive, so a crossing exactly at a segment end is
                            ' dropped. When both X values are equal (a vertical segment), neither
                            ' branch runs and X is not checked; Y works the same way below.
                            If CadData(LL, 1) < CadData(LL, 3) Then
                                If p2(0) <= CadData(LL, 1) Or CadData(LL, 3) <= p2(0) Then       '1座標の端部分の座標よりも短い区画線（交点Ｘ座標が範囲外の場合）
                                    GoTo LTGT
                                End If
                            ElseIf CadData(LL, 1) > CadData(LL, 3) Then
                                If p2(0) <= CadData(LL, 3) Or CadData(LL, 1) <= p2(0) Then       '1座標の端部分の座標よりも短い区画線（交点Ｘ座標が範囲外の場合）
                                    GoTo LTGT
                                End If
                            End If
                            If CadData(LL, 2) < CadData(LL, 4) Then
                                If p2(1) <= CadData(LL, 2) Or CadData(LL, 4) <= p2(1) Then      '1座標の端部分の座標よりも短い区画線（交点Y座標が範囲外の場合）
                                    GoTo LTGT
                                End If
                            ElseIf CadData(LL, 2) > CadData(LL, 4) Then
                                If p2(1) <= CadData(LL, 4) Or CadData(LL, 2) <= p2(1) Then      '1座標の端部分の座標よりも短い区画線（交点Y座標が範囲外の場合）
                                    GoTo LTGT
                                End If
                            End If
                            ' SST restarts at 0 for each line. Once two points are stored, any
                            ' later crossings are ignored, so the first two found in II/LL order
                            ' win.
                            If uc = 0 Then
                                '1方向目の区画線として登録
                                If SST < 2 Then
                                    XWidth1(SST) = p2(0)
                                    YWidth1(SST) = p2(1)
                                    SST = SST + 1
                                    LLL = SST
                                End If
                            ElseIf uc = 1 Then
                                '2方向目の区画線として登録
                                If SST < 2 Then
                                    XWidth2(SST) = p2(0)
                                    YWidth2(SST) = p2(1)
                                    SST = SST + 1
                                    MMM = SST
                                End If
                            End If
' Every rejected crossing jumps here and moves on to the next CAD line.
LTGT:
                        End If
                    End If
                Next LL
            Next II
        Next uc
    End Sub

End Module
