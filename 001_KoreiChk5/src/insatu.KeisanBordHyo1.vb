' Prints one section of a report page onto a Graphics surface in millimetre units: a one-row table
' showing the selected grade, then a boxed glossary of terms as fixed text lines. A shared
' vertical cursor, InjiTop, is read at entry and moved down row by row. Every piece of text is
' centred on the current cursor value. InjiWW1 holds the top edge of whichever box is open, so its
' side borders can be drawn once its bottom rule is known. The grade cell's text depends on the
' class-level value KoreiTokyu. InjiTop is left on the glossary box's bottom rule for whatever the
' caller prints next.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Left margin in millimetres; every X coordinate below is an offset from it, and both boxes
    ''' span PLeft to PLeft + 180. Being typed Object, the additions with it are resolved at run
    ''' time.
    ''' </summary>
    Private PLeft As Object

    ''' <summary>
    ''' The caller must set InjiTop to the Y position (mm) of the first heading before calling; each
    ''' row then adds a fixed step, so the section's height is the same for every grade.
    ''' </summary>
    Private Sub KeisanBordHyo1(ByVal g As Graphics)

        '****************************************
        '**             印刷に関する処理       
        '****************************************
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFont As Font

        Dim Fsize As Single

        Fsize = 20
        InjiFont = New Font(InsatuFont, Fsize, FontStyle.Regular)

        Dim InjiStringFormat As New StringFormat() '印字位置決定に使用

        ' From here every coordinate, step and pen width is read as millimetres; font sizes given
        ' to New Font remain in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' A 0.1 mm hairline, used for every rule and border in both boxes.
        p.Width = 0.1

        InjiFont.Dispose()
        Fsize = 9
        InjiFont = New Font(InsatuFont, Fsize, FontStyle.Regular)

        ' Measuring one character gives the height of a single line in the 9 pt font. Each row
        ' subtracts half of it so the text is vertically centred on InjiTop. For example, with
        ' InjiTop = 50 and a 4 mm line height, the text's top edge is drawn at Y = 48.
        W = "*"
        Dim sizeF2 As SizeF = g.MeasureString(W, InjiFont, 1000, InjiStringFormat)
        Dim myX1, myY1 As Single

        W = "概　要"
        myX1 = PLeft + 10
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        ' The heading sits 4 mm above the table's top rule. InjiWW1 remembers that rule's Y so the
        ' vertical borders can later run from it down to the bottom rule.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The row centre is 3.5 mm below the top rule and the bottom rule another 3.5 mm below
        ' that, giving a 7 mm row.
        InjiTop = InjiTop + 3.5

        W = "等　級"
        myX1 = PLeft + 10
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        If KoreiTokyu = 1 Then
            W = "等級１：建築基準法を満たしたもの"
        End If
        If KoreiTokyu = 2 Then
            W = "等級２：イロハニ の基本的な措置が行われているもの"
        End If
        If KoreiTokyu = 3 Then
            W = "等級３：イロハニホヘ の基本的な措置が行われているもの"
        End If
        If KoreiTokyu = 4 Then
            W = "等級４：長寿社会対応設計指針の基本基準程度"
        End If
        If KoreiTokyu = 5 Then
            W = "等級５：長寿社会対応設計指針の推奨基準程度"
        End If
        ' X = 70 places the grade text in the right-hand cell, 10 mm past the divider at PLeft +
        ' 60.
        myX1 = PLeft + 70
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The verticals are drawn only after the bottom rule's Y is known. The third line, at
        ' PLeft + 60, splits the label cell from the description cell.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)

        ' A 5 mm gap separates the first table from the glossary heading.
        InjiTop = InjiTop + 5
        W = "用語の解説"
        myX1 = PLeft + 10
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        ' InjiWW1 is reused for the glossary box, because the first table's top edge is no longer
        ' needed once its borders are drawn.
        InjiWW1 = InjiTop

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        ' Glossary lines start 2 mm inside the border. Lines within one entry are 4 mm apart, and
        ' each circled-number heading gets 5 mm above it.
        W = "①特定寝室"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・特定寝室とは、現在又は将来、高齢者が就寝のために使用する部屋をいいます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        ' DrawString at a single point does not wrap, so long sentences are split by hand into
        ' consecutive calls. The continuation line is indented with extra full-width spaces;
        ' changing any wording may need the split moved.
        W = "　・現在はもちろん将来も高齢者は生活しないと想定している場合、あるいは将来増築などのより高齢者等の部屋を確保"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　すると想定している場合も、居室のうちいずれかを特定寝室と仮定して下さい。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 5

        W = "②日常生活空間"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・日常生活空間とは、次をいいます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　１．玄関　　（高齢者の利用を想定するもの一つ）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　２．便所　　（　　　　　　〃　　　　　　　　）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　３．浴室　　（　　　　　　〃　　　　　　　　）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　４．脱衣室　（　　　　　　〃　　　　　　　　）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　５．洗面所　（　　　　　　〃　　　　　　　　）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　６．特定寝室"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　７．食事室　（高齢者の利用を想定するもの一つ）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        ' This list item is itself two printed lines, so its parenthetical continuation below adds
        ' another 4 mm step like any other line.
        W = "　　８．特定寝室と同じ階にあるバルコニー（特定寝室が接地階にない場合のみ）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　　　　　　　（高齢者の利用を想定するもの一つ）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　９．特定寝室と同じ階にある全ての居室（居間、台所、寝室、書斎、子供室等）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　１０．１～９を結ぶ経路（高齢者の利用を想定するもの一つ）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        ' Each new glossary entry follows the same pattern: a 5 mm step, the heading at PLeft + 2,
        ' then 4 mm steps for its body lines.
        InjiTop = InjiTop + 5

        W = "③段差の定義"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・段差のない構造"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　床の出っ張りが、両側とも設計寸法３mm以下又は仕上げ寸法５mm以下"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・単純段差"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　段差の一方が他方から単純状態で下がる段差"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・またぎ段差"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　床の出っ張りが、両側に段差のある構造"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 5

        W = "④通路の幅員"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・車いすの通行に有効な部分の寸法をいいます。車いすの通行に支障がない幅木などは、無いものと見なすことができ"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　ます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 5

        W = "⑤出入口の幅員"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・日常生活空間内の玄関・浴室の出入口の幅員は、開き戸では建具の厚み、引戸では引き残し勘案した、通行上有効な"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　寸法をいいます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        ' The grade numbers in this sentence are fixed text and are printed whatever KoreiTokyu
        ' holds.
        W = "　・日常生活空間内の玄関・浴室以外の出入口の幅員は、軽微な改造により確保できる寸法、（等級２・３）"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　　工事を伴わない撤去等により確保できる寸法（等級４・５）も認められます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 5

        W = "⑥「軽微な改造」と「工事を伴わない撤去」"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・軽微な改造とは、住宅の構造に影響を与えない範囲での改造をいいます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        InjiTop = InjiTop + 4
        W = "　・工事を伴わない撤去とは、ビスを外して建具を撤去する程度の措置をいいます。"
        myX1 = PLeft + 2
        myY1 = InjiTop - sizeF2.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, myX1, myY1)

        ' Closing the glossary box: the bottom rule sits 3.5 mm below the last text line,
        ' mirroring the 3.5 mm gap under the top rule.
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Only the outer borders are drawn for this box; there is no inner divider. On return
        ' InjiTop equals this bottom rule's Y, and the caller continues from there.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The pen, the last font and the string format were all created in this method and are
        ' released here. Brushes.Black is a shared system brush and is not disposed.
        p.Dispose()
        InjiFont.Dispose()
        InjiStringFormat.Dispose()

    End Sub

End Class
