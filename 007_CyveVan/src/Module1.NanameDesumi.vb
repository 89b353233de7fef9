' Assigns a value of 0.5 or 0.8 to column 8 of each row in KenkokuSetugo1 and KenkokuSetugo2,
' depending on whether that row's coordinates fall within SakuzuGosa of reference positions.
' NanameDesumiARI compares the rows against CadData entries of kind 9, sending attribute 1 to the
' first-face array and attribute 2 to the second. NanameDesumiNASHI compares them against the two
' end values held in the XWidth or YWidth arrays, chosen by NanameSinData(NTori, 0). The shared
' arrays and counts must be filled before either sub runs, and each call resets column 8 before
' matching.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Module Module1

    ''' <summary>
    ''' Sets the upper bound of the row loop in both subs. Rows start at 1, so row 0 is never
    ''' touched here, and a count of 0 changes nothing. It is declared Object, so it is converted to
    ''' a number at run time.
    ''' </summary>
    Public KenkokuSetugoCount As Object
    ''' <summary>
    ''' Selects the row of NanameSinData whose column 0 picks the X test (3) or the Y test (4). Any
    ''' other value leaves every row at 0.5.
    ''' </summary>
    Public NTori As Object

    '傾き・芯ずれ有の時の設定
    Public Sub NanameDesumiARI()
        Dim BufInt As Integer
        Dim DataLoop As Integer
        '建口設定部材を検索する
        For BufInt = 1 To KenkokuSetugoCount
            '面材上端に対して斜めの時はX座標は動かない
            KenkokuSetugo2(BufInt, 8) = 0.5
            ' The default is 0.5. A match can only raise it to 0.8 and nothing lowers it again, so
            ' the order in which lines are scanned does not matter.
            KenkokuSetugo1(BufInt, 8) = 0.5
            '建口設定部材-建口部材を含む線分を検索する
            For DataLoop = 1 To LineCount
                '種類=9 and Atr=1
                If CadData(DataLoop, 0) = 9 And CadData(DataLoop, 8) = 1 Then
                    '線分のx座標幅と建設部材のx座標幅の増減比較
                    '第一面
                    If KenkokuSetugo1(BufInt, 1) >= CadData(DataLoop, 1) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 1) <= CadData(DataLoop, 1) + SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 16) >= CadData(DataLoop, 2) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 16) <= CadData(DataLoop, 2) + SakuzuGosa Then

                        ' Both column 1 and column 16 must lie inside the band around the line's
                        ' columns 1 and 2. For example, with SakuzuGosa 0.5 and line values 100
                        ' and 40, the pair 100.3 and 39.8 matches, but 100.6 does not.
                        KenkokuSetugo1(BufInt, 8) = 0.8
                    End If
                ElseIf CadData(DataLoop, 0) = 9 And CadData(DataLoop, 8) = 2 Then
                    '第二面
                    If KenkokuSetugo2(BufInt, 1) >= CadData(DataLoop, 1) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 1) <= CadData(DataLoop, 1) + SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 16) >= CadData(DataLoop, 2) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 16) <= CadData(DataLoop, 2) + SakuzuGosa Then
                        KenkokuSetugo2(BufInt, 8) = 0.8
                    End If

                End If

            Next
        Next
    End Sub
    '傾き・芯ずれ無の時の設定
    Public Sub NanameDesumiNASHI()
        Dim BufInt As Integer
        '建口設定部材を検索する
        For BufInt = 1 To KenkokuSetugoCount
            '面材上端に対して平行の時はX座標は動く
            '第一面を基本とする
            '建口設定部材-建口部材を含む線分を検索する
            KenkokuSetugo2(BufInt, 8) = 0.5
            KenkokuSetugo1(BufInt, 8) = 0.5
            ' Value 3 tests column 1 against the X end values, and value 4 tests column 16 against
            ' the Y end values.
            If NanameSinData(NTori, 0) = 3 Then
                '傾き・真の定義
                '第一面を基本とする
                If XWidth1(0) <> XWidth1(1) Then
                    '延長１つ目
                    If (KenkokuSetugo2(BufInt, 1) >= XWidth2(0) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 1) <= XWidth2(0) + SakuzuGosa) _
                                      Or ((KenkokuSetugo2(BufInt, 1) >= XWidth2(1) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 1) <= XWidth2(1) + SakuzuGosa)) Then
                        ' The enclosing guard checks only whether the two XWidth1 ends differ; if
                        ' they are equal, both faces stay at 0.5. For face 2, a match with either
                        ' end of XWidth2 is enough.
                        KenkokuSetugo2(BufInt, 8) = 0.8
                    End If
                    '延長２つ目
                    If (KenkokuSetugo1(BufInt, 1) >= XWidth1(0) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 1) <= XWidth1(0) + SakuzuGosa) _
                                      Or ((KenkokuSetugo1(BufInt, 1) >= XWidth1(1) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 1) <= XWidth1(1) + SakuzuGosa)) Then
                        KenkokuSetugo1(BufInt, 8) = 0.8
                    End If

                End If
            ElseIf NanameSinData(NTori, 0) = 4 Then
                If YWidth1(0) <> YWidth1(1) Then
                    '延長１つ目
                    If (KenkokuSetugo2(BufInt, 16) >= YWidth2(0) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 16) <= YWidth2(0) + SakuzuGosa) _
                                      Or ((KenkokuSetugo2(BufInt, 16) >= YWidth2(1) - SakuzuGosa _
                                      And KenkokuSetugo2(BufInt, 16) <= YWidth2(1) + SakuzuGosa)) Then
                        ' Works the same way as the X case, but uses column 16 and YWidth2. Equal
                        ' YWidth1 ends skip both faces.
                        KenkokuSetugo2(BufInt, 8) = 0.8
                    End If
                    '延長２つ目
                    If (KenkokuSetugo1(BufInt, 16) >= YWidth1(0) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 16) <= YWidth1(0) + SakuzuGosa) _
                                      Or ((KenkokuSetugo1(BufInt, 16) >= YWidth1(1) - SakuzuGosa _
                                      And KenkokuSetugo1(BufInt, 16) <= YWidth1(1) + SakuzuGosa)) Then
                        KenkokuSetugo1(BufInt, 8) = 0.8
                    End If
                End If
            End If


        Next
    End Sub
End Module
