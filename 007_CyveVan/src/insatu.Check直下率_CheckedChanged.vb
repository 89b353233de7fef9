' Switches the print form between normal printing and an A3-preview-only mode when the 直下率 box is
' toggled, and paints a large silver error banner onto a print page. Unchecking re-enables
' GroupBox2 only when GroupBox2EnablChk allows it, and the banner text goes through the shared W.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub Check直下率_CheckedChanged(sender As Object, e As EventArgs) Handles Check直下率.CheckedChanged
        ' Checking forces no full-page printing and clears A3 floor-plan output, leaving preview
        ' as the only output.
        If Check直下率.Checked = True Then
            Radio全頁印刷無.Checked = True
            GroupBox6.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            Check平面図Ａ３.Checked = False
            Button印刷.Enabled = False
            ButtonプレビューＡ３.Enabled = True
        Else
            GroupBox6.Enabled = True
            GroupBox1.Enabled = True
            ' Unchecking does not restore the radio button or the A3 checkbox.
            If GroupBox2EnablChk = True Then
                GroupBox2.Enabled = True
            End If
            Button印刷.Enabled = True
            ButtonプレビューＡ３.Enabled = False
        End If
    End Sub


    '******************************************************************************************************************************
    'メッセージをプリント
    '引数  1 = 印刷イメージ
    '******************************************************************************************************************************
    Private Sub エラープリント(ByVal g As System.Drawing.Graphics)

        Dim myDraw As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font As System.Drawing.Font '定義するフォントのインスタンス
        Dim fsize As Single '定義するフォントサイズのインスタンス
        Dim 印刷幅 As Single '定義する印刷座標のインスタンス
        Dim 印刷高 As Single

        'フォントの作成
        fsize = 9
        font = New Font(InsatuFont, fsize, FontStyle.Regular)
        '文字の書式を作成ます
        Dim sf As New System.Drawing.StringFormat()
        ' The 9-point font is disposed unused, so only the 72-point bold font is drawn.
        font.Dispose()
        fsize = 72
        font = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
        W = "Print Error"
        'サイズを取得
        Dim strSize As SizeF = g.MeasureString(W, font, 5000, sf)
        '文字列の描画を行う
        印刷幅 = 105 - strSize.Width / 2
        印刷高 = PTop + 90 - strSize.Height / 2

        g.DrawString(W, font, Brushes.Silver, 印刷幅, 印刷高)
        font.Dispose()
        sf.Dispose()
        myBrush.Dispose()
        myDraw.Dispose()
    End Sub

End Class
