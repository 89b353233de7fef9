' Prints the explanatory notes that follow the main table: six numbered notes about qualifying
' materials and treatments, with a boxed list of species inside note 4, and a thin outer frame
' around the whole block. It works only through state shared with the rest of the form: PLeft is
' the left margin, InjiTop is the vertical cursor that every line advances, and W is the scratch
' text. InjiWW1 and InjiWW2 record the top edges of the outer and inner frames. The caller must
' set PLeft and InjiTop before the call. On return, InjiTop sits on the bottom rule, 161 mm below
' its value on entry.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '**********************************************************

    Private Sub KeisanBordHyoRekka11(ByVal g As Graphics)
        'g … 印刷オブジェクト
        '**********************************************************

        Dim p As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '追加 '黒

        ' Only the 9-point font created below is used for measuring and drawing.
        Dim Font5 As Font
        Dim height As Single

        height = 20
        Font5 = New Font(InsatuFont, height, FontStyle.Regular)

        Dim Left, Top As Single
        Dim s As StringFormat = New StringFormat
        Dim size As SizeF

        ' All coordinates, offsets and the pen width from here on are millimetres, so the 180 mm
        ' frame width is a physical size on the page.
        g.PageUnit = GraphicsUnit.Millimeter
        p.Width = 0.1

        height = 9
        Font5.Dispose()
        Font5 = New Font(InsatuFont, height, FontStyle.Regular)

        ' The outer frame's top rule is drawn 3.5 mm below the incoming cursor, and that y is
        ' saved in InjiWW1 so the side rules can start there at the end.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        ' A single "*" is measured once, and its height serves as the line height for every string
        ' in the block. All strings share the same font, so one measurement is enough.
        W = "*"
        size = g.MeasureString(W, Font5, 5000, s)
        W = "注１．通気構造等に該当するもの"
        Left = PLeft + 10
        ' Subtracting half the line height centres each string vertically on the cursor. Example:
        ' InjiTop = 107 and a line height of about 4 give Top of about 105.
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        ' DrawString is given only a point, not a rectangle, so it does not wrap. Long sentences
        ' are split by hand across two or three calls, and the full-width leading spaces make the
        ' continuation lines indent deeper than the numbered items.
        W = "　　　１．通気層を設けた構造（壁体内に通気経路を設けた構造で、外壁仕上げと軸組等の間に中空層を設けるなど、軸"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　組等が雨水に接触することを防止するための有効な措置が行われているもの）"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　２．軒の出を９０cm以上とした真壁構造（柱が直接外気に接する構造）"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        '''''''スペース
        InjiTop = InjiTop + 5

        W = "注２．集成材に該当するもの "
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　１．集成材のＪＡＳに規定する化粧ばり構造用集成材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　２．構造用集成材のＪＡＳに規定する構造用集成材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　３．構造用単板積層材のＪＡＳに規定する構造用単板積層材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　４．枠組壁工法構造用たて継ぎ材のＪＡＳに規定する枠組壁工法構造用たて継ぎ材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        '''''''''スペース
        InjiTop = InjiTop + 5

        ' Note 3 has ten body lines after its heading, so it takes 45 mm of cursor travel, the
        ' longest of the six notes.
        W = "注３．薬剤処理"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　・有効な薬剤を塗布、加圧注入、浸漬、吹き付け、接着剤に混入したものをいいます。"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　１．現場処理の薬剤の例"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・JISK1570（木材防腐剤）に適合するクレオソート油の規格品又は（社）日本木材保存協会認定の防腐剤"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・（社）しろあり対策協会又は（社）日本木材保存協会認定の防腐・防蟻剤"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　２．工場処理による防腐・防蟻処理材の例"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・ＪＡＳの保存処理（Ｋ１を除く）の規格に適合する保存処理材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・JISA9108（土台用加圧式防腐処理木材）の規格に適合する保存処理材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・JISK1570に定める加圧注入用木材防腐剤、又は（社）日本木材保存協会認定の加圧注入用木材防腐剤を用い"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　　てJISA9002による加圧式防腐処理を行った木材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　　・認証木質建材（ＡＱマーク表示品）として認証された保存処理材"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        '''''''''''スペース
        InjiTop = InjiTop + 5

        W = "注４．耐久性区分Ｄ１ "
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　・針葉樹の構造用製材のＪＡＳ、広葉樹製材のＪＡＳ、枠組壁工法構造用製材のＪＡＳに規定する耐久性区分Ｄ１"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　に区分される製材又はこれにより構成される集成材等で、次の樹種をいいます。（これらの他に同等と見なされ"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　るものについては、ＪＡＳの運用によります。）"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        'テスト罫線引き
        InjiTop = InjiTop + 3.5
        ' InjiWW2 records the top of the inner box around the species list. The box is inset 2 mm
        ' from each side of the outer frame, running from PLeft + 2 to PLeft + 178.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5

        ' The species lines are indented to PLeft + 4, so they sit inside the inner box rather
        ' than touching its left edge.
        W = "ヒノキ、ヒバ、ベイヒバ、ケヤキ、アピトン、ウェスタンラーチ、ウェスタンレッドシーダー、カープル、カラマツ"
        Left = PLeft + 4
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "クヌギ、クリ、ケンパス、スギ、セランガンバツ、タイワンヒノキ、ダグラスファー、ダフリカカラマツ、タマラック"
        Left = PLeft + 4
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "パシフィックコースト、イエローシーダー、ベイスギ、ベイヒ、ベイマツ、ミズナラ"
        Left = PLeft + 4
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        'テスト罫線引き
        InjiTop = InjiTop + 3.5
        ' The inner box is closed in this order: the bottom rule at the current cursor, then both
        ' verticals from InjiWW2 down to it. The verticals need the final cursor value, so they
        ' must come after the last species line.
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        g.DrawLine(p, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(p, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 4

        ' After the inner box the cursor steps 4 mm to note 5, instead of the 5 mm used between
        ' other notes.
        W = "注５．構造用合板に該当するもの "
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　１．構造用合板のＪＡＳに規定する構造用合板"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　２．構造用パネルのＪＡＳに規定する構造用パネル"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　３．ＪＩＳに規定するパーティクルボードのＰタイプ"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　４．ＪＩＳに規定する繊維板のうちＭＤＦ（ﾐﾃﾞｨｱﾑﾃﾞﾝｼﾃｨﾎﾞｰﾄﾞ）のＰタイプ"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 5

        W = "注６．Ｋ３（Ｋ２）相当以上の防腐・防蟻処理"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　・針葉樹の構造用製材のＪＡＳ、広葉樹製材のＪＡＳ、枠組壁工法構造用製材のＪＡＳに規定する保存処理の性能"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　区分のうち、Ｋ３（Ｋ２）以上の防腐・防蟻処理をいい、JISK1570に規定する木材保存剤又はこれと同等の薬剤"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　を用いて、Ｋ３（Ｋ２）以上の薬剤の浸潤度及び吸収量を確保する工場処理その他これと同等の性能を有する処"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        InjiTop = InjiTop + 4

        W = "　　　　理を含みます。"
        Left = PLeft + 2
        Top = InjiTop - (size.Height / 2)
        g.DrawString(W, Font5, Brushes.Black, Left, Top)

        'テスト罫線引き
        InjiTop = InjiTop + 3.5

        ' Tracing the steps, the bottom rule lies at the entry value of InjiTop plus 161. With the
        ' top at entry plus 3.5, the outer frame is 157.5 mm tall.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The side rules join InjiWW1 to the bottom rule. Any line added above must keep advancing
        ' InjiTop, or the frame will not enclose the text.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The pen, font and StringFormat were created here, so they are released here.
        ' Brushes.Black is a shared system brush and is not disposed.
        p.Dispose()
        Font5.Dispose()
        s.Dispose()

    End Sub


End Class
