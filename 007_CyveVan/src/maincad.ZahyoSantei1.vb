' Builds lists of coordinate values from CadData, using only lines whose column 8 equals SumiKMM
' and whose kind (column 0) is 2 or 5. ZahyoSantei1 puts each distinct start and end Y (columns 2
' and 4) into ListBox3. ZahyoSantei2 puts into ListBox4 the X (column 1 or 3) of the end whose Y
' equals YWY, so YWY must be set before it runs. Both store a value v as v*10+500000 and reverse
' that encoding when checking for duplicates. MojiD replaces two Base64 fields with their UTF-8
' text in place.
Imports System
Imports System.Text
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Untyped field holding the Y that ZahyoSantei2 compares each line's start and end Y against.
    ''' </summary>
    Private YWY

    '４．ソート・座標特定



    '２０１３．６．２６　水路システム　座標をリストボックスにコンパイル 始点のYをＸ終点に変換して保存　同じ物は検索除外

    Private Sub ZahyoSantei1()
        ListBox3.Items.Clear()
        Dim NowLine, TCount, HIKAKUFLG, j As Integer
        For NowLine = 1 To LineCount
            If CadData(NowLine, 8) = SumiKMM And (CadData(NowLine, 0) = 2 Or CadData(NowLine, 0) = 5) Then
                HIKAKUFLG = 0
                For j = 0 To ListBox3.Items.Count - 1
                    ' Reverses the stored encoding, so item 500123 gives (500123-500000)/10 = 12.3
                    ' and a Y of 12.3 counts as already listed; only an exact match is skipped.
                    If (Val(ListBox3.Items.Item(j).ToString) - 500000) / 10 = CadData(NowLine, 2) Then
                        HIKAKUFLG = 1
                    End If
                Next
                If HIKAKUFLG = 0 Then
                    ' Encodes the Y as Y*10+500000, so 12.3 is stored as 500123.
                    ListBox3.Items.Add(CadData(NowLine, 2) * 10 + 500000)
                End If
                ' The flag is reset so the end Y gets its own duplicate check, which includes the
                ' start Y just added.
                HIKAKUFLG = 0
                For j = 0 To ListBox3.Items.Count - 1
                    If (Val(ListBox3.Items.Item(j).ToString) - 500000) / 10 = CadData(NowLine, 4) Then
                        HIKAKUFLG = 1
                    End If
                Next
                If HIKAKUFLG = 0 Then
                    ListBox3.Items.Add(CadData(NowLine, 4) * 10 + 500000)
                End If
            End If
        Next
    End Sub

    Private Sub ZahyoSantei2()
        ListBox4.Items.Clear()
        Dim NowLine, TCount, HIKAKUFLG, j As Integer
        For NowLine = 1 To LineCount
            ' Uses the same filter as ZahyoSantei1, so both lists draw on the same set of lines.
            If CadData(NowLine, 8) = SumiKMM And (CadData(NowLine, 0) = 2 Or CadData(NowLine, 0) = 5) Then

                ' When the start Y matches, only the start X is taken; because of the ElseIf, the
                ' end is tried only when the start does not match.
                If YWY = CadData(NowLine, 2) Then
                    HIKAKUFLG = 0
                    For j = 0 To ListBox4.Items.Count - 1
                        If (Val(ListBox4.Items.Item(j).ToString) - 500000) / 10 = CadData(NowLine, 1) Then
                            HIKAKUFLG = 1
                        End If
                    Next

                    If HIKAKUFLG = 0 Then
                        ListBox4.Items.Add(CadData(NowLine, 1) * 10 + 500000)
                    End If

                ElseIf YWY = CadData(NowLine, 4) Then
                    HIKAKUFLG = 0
                    For j = 0 To ListBox4.Items.Count - 1
                        If (Val(ListBox4.Items.Item(j).ToString) - 500000) / 10 = CadData(NowLine, 3) Then
                            HIKAKUFLG = 1
                        End If
                    Next
                    If HIKAKUFLG = 0 Then
                        ListBox4.Items.Add(CadData(NowLine, 3) * 10 + 500000)
                    End If
                End If
            End If
        Next
    End Sub

    '２０１３．５．２９　水路システム　原点移動メソッド
    Private Sub DXF_2ten_IDO()

        'クリックされたときの処理

        '前に戻す用にデータを記憶しておく
        HozonCHK = True
        前に戻す２ToolStripMenuItem.Enabled = True

        'クリック時の処理
        GentenIDOALL()


    End Sub




    '’２０１３．５．３０　水路システム　文字データの復号化
    Private Sub MojiD()
        '母点アカウント
        Dim EncodedString = abdKbPw
        '文字列をBase 64から変換する
        Dim DecodedBytes = System.Convert.FromBase64String(EncodedString)
        'UTF8.GetStringメソッドを使用する
        abdKbPw = System.Text.Encoding.UTF8.GetString(DecodedBytes)
        'ブランチアカウント

        Dim EncodedString2 = RbdKbPw
        ' Throws FormatException if the field is not valid Base64; the field is overwritten with
        ' the decoded text, so a second call decodes text that was already decoded.
        Dim DecodedBytes2 = System.Convert.FromBase64String(EncodedString2)
        'UTF8.GetStringメソッドを使用する
        RbdKbPw = System.Text.Encoding.UTF8.GetString(DecodedBytes2)
    End Sub

End Class
