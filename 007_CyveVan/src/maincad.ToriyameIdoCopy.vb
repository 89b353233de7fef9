' Ends a move or copy step, and reacts to changes in the floor-area options and the seismic inputs
' on the main form. ToriyameIdoCopy writes the rows held in the temporary buffer ItijiData back
' into CadData and then clears them, while ToriyameIdoCopy2 only clears them. Both then reset the
' drawing and move/copy flags, pick a status-bar prompt from WorkStyle and WorkSentakuSyile, add
' ItijiDataCount to LineCount, empty the buffer count and redraw with GamenSaihyoji. The checkbox
' and text handlers switch flags, colours and labels and start the matching recalculation or
' display routines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    'メニュー設定とか対照表とか

    Private Sub ToriyameIdoCopy()
        '修正や追加中止する場合の処理
        Dim Count As Integer
        Dim i As Integer

        ' Each buffered row from 1 to ItijiDataCount is appended after the current lines, all 16
        ' columns from 0 to 15, and zeroed as it is copied; with LineCount 40 and ItijiDataCount
        ' 3, rows 41 to 43 are filled.
        For Count = 1 To ItijiDataCount
            For i = 0 To 15
                CadData(LineCount + Count, i) = ItijiData(Count, i)
                ItijiData(Count, i) = 0
            Next
        Next

        drawFlag = False
        IdoHukusyaChk = False

        ' WorkStyle 4 gives the move prompts and 5 the copy prompts. WorkSentakuSyile values 0, 6
        ' and 10 ask for a click on an object, and any other value asks for an area drag. Any
        ' other WorkStyle leaves the label unchanged.
        If WorkStyle = 4 Then
            'WorkStyle移動
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                If WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                Else
                    If WorkSentakuSyile = 10 Then
                        ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                    Else
                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If
            End If
        ElseIf WorkStyle = 5 Then
            'WorkStyle複写
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                If WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                Else
                    If WorkSentakuSyile = 10 Then
                        ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                    Else
                        ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If
            End If
        End If
        EriaSerchChk = False
        ' LineCount must grow before ItijiDataCount is reset, so that the restored rows are
        ' counted as drawing lines when GamenSaihyoji redraws.
        LineCount = LineCount + ItijiDataCount
        ItijiDataCount = 0
        GamenSaihyoji()
    End Sub

    Private Sub ToriyameIdoCopy2()
        '修正や追加中止する場合の処理　消去じゃない場合
        Dim Count As Integer
        Dim i As Integer

        ' Only the buffer is zeroed here, and CadData is not written.
        For Count = 1 To ItijiDataCount
            For i = 0 To 15
                ItijiData(Count, i) = 0
            Next
        Next

        drawFlag = False
        IdoHukusyaChk = False

        If WorkStyle = 4 Then
            'WorkStyle移動
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                If WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                Else
                    If WorkSentakuSyile = 10 Then
                        ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                    Else
                        ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If
            End If
        ElseIf WorkStyle = 5 Then
            'WorkStyle複写
            If WorkSentakuSyile = 0 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                If WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                Else
                    If WorkSentakuSyile = 10 Then
                        ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                    Else
                        ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    End If
                End If
            End If
        End If
        EriaSerchChk = False
        ' LineCount is still raised by ItijiDataCount here, although this routine copied no rows
        ' into CadData.
        LineCount = LineCount + ItijiDataCount
        ItijiDataCount = 0
        GamenSaihyoji()
    End Sub

    Private Sub CheckＤＦ床面積_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＤＦ床面積.CheckedChanged
        '内訳床面積で算定する
        If CheckＤＦ床面積.Checked = False Then
            TyokuYukaMensekiChk = False
            CheckＤＦ床面積.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            CheckＤＦ床面積.Text = "デフォルト床面積で算定する"

            ' With no floor input, SumYukaMenseki(1) is 0 and only the flag and label change.
            ' Otherwise the areas are recalculated by YukaMensekiSantei and then
            ' TyokuNyuryokuYukaMenseki, in that order.
            If SumYukaMenseki(1) = 0 Then
                '床の入力がない時は、内訳床面積は使われない
                'チェックだけ
            Else
                YukaMensekiSantei()
                TyokuNyuryokuYukaMenseki()
            End If
        Else
            ' Checking the box only sets the flag and the colour, with no recalculation.
            TyokuYukaMensekiChk = True
            CheckＤＦ床面積.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            CheckＤＦ床面積.Text = "内訳床面積で算定する"
        End If
    End Sub

    Private Sub CheckＤＦ壁率比面積_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＤＦ壁率比面積.CheckedChanged
        '内訳壁率比用1/4だけを活かすように変更
        If CheckＤＦ壁率比面積.Checked = False Then
            ' Only unchecking redisplays the default quarter-area values through ＤＦ壁率比面積表示.
            TyokuKaberituMensekiChk = False
            CheckＤＦ壁率比面積.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            CheckＤＦ壁率比面積.Text = "デフォルト1/4床面積で算定する"
            ＤＦ壁率比面積表示()

        Else
            TyokuKaberituMensekiChk = True
            CheckＤＦ壁率比面積.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            CheckＤＦ壁率比面積.Text = "内訳壁率比用1/4床面積で算定する"
        End If
    End Sub

    Private Sub 壁倍率用_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textばらつき.TextChanged, Text地震地域係数.TextChanged, Text３種地盤.TextChanged, Text２種地盤.TextChanged, Text１種地盤.TextChanged
        '地震地域係数・地盤種別・壁倍率のばらつきを変更
        GaiyoSetteiCHK = True

        ' WJibanSyurui 0, 1 or 2 takes the factor from the first-, second- or third-class ground
        ' box, and any other value keeps the old WJibanBairitu. Val reads leading digits, so
        ' "1.5x" gives 1.5 and non-numeric text gives 0.
        Select Case WJibanSyurui
            Case 0
                WJibanBairitu = Val(Text１種地盤.Text)
            Case 1
                WJibanBairitu = Val(Text２種地盤.Text)
            Case 2
                WJibanBairitu = Val(Text３種地盤.Text)
        End Select

        JisinBairituHyoji()
    End Sub
End Class
