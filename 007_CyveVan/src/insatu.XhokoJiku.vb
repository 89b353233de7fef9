' Fills the X-axis correction columns of two result tables, once for each qualifying column 9
' value in SinData, taken in ascending order. Each pass clears the KenkokuSetugo tables and runs
' the three calculation routines. It then copies matched rows into SetugoKekka and Hyo3Kekka under
' the column whose header equals the current value.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class insatu
#Region "依存自動生成コード"
	Inherits System.Windows.Forms.Form
#End Region 
#Region "プロジェクトソースコード"
    '上、通り部Ｘ軸補正
    Private Sub XhokoJiku()
        Dim hk As Integer
        Dim ic As Integer, idx1 As Integer, idx2 As Integer
        Dim isin As Integer
        Dim s1 As String, s2 As String
        Dim YPos As Integer
        '*****振分壁平面座標計算*****
        s1 = ""
        s2 = ""
        JikuHyoji = 1
        YTori = 0
        ' YTori 0 means unset, so this keeps the smallest column 9 value among entries whose
        ' columns 0 and 7 are both 2.
        For isin = 1 To SinCount
            If SinData(isin, 0) = 2 And SinData(isin, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(isin, 9)
                Else
                    If YTori > SinData(isin, 9) Then
                        YTori = SinData(isin, 9)
                    End If
                End If
            End If
        Next isin
        Do
            ' Clearing before the calculation routines keeps the previous pass's rows out of this
            ' one.
            For idx2 = 0 To 53
                For hk = 0 To 26
                    KenkokuSetugo1(idx2, hk) = 0
                    KenkokuSetugo2(idx2, hk) = 0
                Next hk
            Next idx2
            Call WidthSantei()
            Call SetugouKeisanX()
            Call SetugouKeisan2()
            If ListBox2.Items.Count > 50 Then
                YPos = 50
            Else
                YPos = ListBox2.Items.Count
            End If
            ' At most 50 headers are searched, and each header's first character is dropped before
            ' Val compares it with YTori.
            For idx2 = 0 To YPos - 1
                If YTori = VB.Val(VB.Mid(SetugoKekka1(1, idx2 + 2), 2)) Then
                    ic = idx2 + 2
                    Exit For
                End If
            Next idx2
            If ListBox1.Items.Count > 50 Then
                YPos = 50
            Else
                YPos = ListBox1.Items.Count
            End If
            For idx1 = 0 To YPos - 1
                For idx2 = 0 To YPos - 1
                    s1 = ""
                    ' Val of non-numeric text is 0, so s1 keeps column 15 only when it is text
                    ' such as 有, which the match requires.
                    If VB.Val(KenkokuSetugo1(idx2 + 1, 15)) = 0# Then
                        s1 = KenkokuSetugo1(idx2 + 1, 15)
                    End If
                    s2 = ""
                    If VB.Val(KenkokuSetugo2(idx2 + 1, 15)) = 0# Then
                        s2 = KenkokuSetugo2(idx2 + 1, 15)
                    End If
                    If SetugoKekka1(idx1 + 2, 0) = KenkokuSetugo1(idx2 + 1, 1) And s1 = "有" Then
                        '計画より長いか、長さと頭が共に同じであれば
                        If VB.Val(KenkokuSetugo1(idx2 + 1, 23)) = 0# Then
                            SetugoKekka1(idx1 + 2, ic) = KenkokuSetugo1(idx2 + 1, 11)
                            ' A value below a positive NchiNyuroku1 limit gets @ plus the
                            ' KanaNyuroku1 text as its mark instead: 80 against 100 triggers it,
                            ' while a limit of 0 disables the check.
                            If VB.Val(SetugoKekka1(idx1 + 2, ic)) < VB.Val(NchiNyuroku1(idx1 + 1, ic - 1)) And VB.Val(NchiNyuroku1(idx1 + 1, ic - 1)) > 0# Then
                                Hyo3Kekka1(idx1 + 2, ic) = "@" & KanaNyuroku1(idx1 + 1, ic - 1)
                            Else
                                Hyo3Kekka1(idx1 + 2, ic) = KenkokuSetugo1(idx2 + 1, 13)
                            End If
                        Else
                            SetugoKekka1(idx1 + 2, ic) = KenkokuSetugo1(idx2 + 1, 23)
                            If VB.Val(SetugoKekka1(idx1 + 2, ic)) < VB.Val(NchiNyuroku1(idx1 + 1, ic - 1)) And VB.Val(NchiNyuroku1(idx1 + 1, ic - 1)) > 0# Then
                                Hyo3Kekka1(idx1 + 2, ic) = "@" & KanaNyuroku1(idx1 + 1, ic - 1)
                            Else
                                Hyo3Kekka1(idx1 + 2, ic) = KenkokuSetugo1(idx2 + 1, 26)
                            End If
                        End If
                    End If
                    ' The second table always takes column 10 and the column 13 mark.
                    If SetugoKekka2(idx1 + 2, 0) = KenkokuSetugo2(idx2 + 1, 1) And s2 = "有" Then
                        SetugoKekka2(idx1 + 2, ic) = KenkokuSetugo2(idx2 + 1, 10)
                        If VB.Val(SetugoKekka2(idx1 + 2, ic)) < VB.Val(NchiNyuroku2(idx1 + 1, ic - 1)) And VB.Val(NchiNyuroku2(idx1 + 1, ic - 1)) > 0# Then
                            Hyo3Kekka2(idx1 + 2, ic) = "@" & KanaNyuroku2(idx1 + 1, ic - 1)
                        Else
                            Hyo3Kekka2(idx1 + 2, ic) = KenkokuSetugo2(idx2 + 1, 13)
                        End If
                    End If
                Next idx2
            Next idx1
            If Not (YTori < YSinCount) Then
                Exit Do
            End If
            ' Tries YTori+1, YTori+2 and so on, up to YSinCount, and restarts with the first value
            ' that a qualifying entry holds. For example, values {3,5} with YSinCount 6 give
            ' passes for 3 and 5, then stop.
            For idx1 = 1 To YSinCount - YTori
                For isin = 1 To SinCount
                    If SinData(isin, 0) = 2 And SinData(isin, 7) = 2 _
                                            And (YTori + idx1) = SinData(isin, 9) Then
                        YTori = SinData(isin, 9)
                        Continue Do
                    End If
                Next isin
            Next idx1
            ' Reached only when no larger value exists.
            Exit Do
        Loop
    End Sub
#End Region 
End Class
