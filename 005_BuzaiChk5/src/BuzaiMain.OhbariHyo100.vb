' Fills the form's lookup tables of member sizes by writing fixed text into shared arrays, chosen
' by selection fields held on the form. OhbariHyo100 overwrites every cell of OhbariHyo1 and
' OhbariHyo2, picking one of two sets by whether OhbariKikaku equals "JAS規格材". MoyaHyo91 writes
' four cells of MoyaHyo from MoyaKikaku, ChiikiMokuzai, SekisetuMokuzai, TokyuMokuzai and
' YaneSiage. Neither method reads the arrays or returns anything, so code that shows or uses the
' tables must run after them, and after the selection fields are set. Every value is stored as a
' string, including the comma-grouped figures.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '　機能：億可筋違表の設定(100㎝)
    '　引数：
    '　戻値：
    '　備考：
    '********************************************************************************
    Private Sub OhbariHyo100()
        ' The test is one exact string comparison, so any other value of OhbariKikaku, an empty
        ' one included, takes the Else set. Both branches assign every cell from (0,0) to (3,8) in
        ' both arrays, so nothing from an earlier call survives. Both arrays must already be sized
        ' at least 4 by 9, or the first out-of-range index throws.
        If OhbariKikaku = "JAS規格材" Then
            '---JAS規格----
            '強軸方向-------------------------
            OhbariHyo1(0, 0) = "2.000(a)"                       '高さ
            ' The first index picks the row kind named in the inline comments (0 the height label,
            ' 1 and 2 the sizes, 3 the figure) and the second index picks the entry. For example,
            ' OhbariHyo1(1, 0) and OhbariHyo1(2, 0) are the two sizes for entry 0.
            OhbariHyo1(1, 0) = "105X210"           '片 筋
            OhbariHyo1(2, 0) = "105X210"           '筋違
            OhbariHyo1(3, 0) = "8,020"            '基準ｾﾝ断耐力
            OhbariHyo1(0, 1) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 1) = "105X240"           '片 筋
            OhbariHyo1(2, 1) = "105X240"           '筋違
            OhbariHyo1(3, 1) = "10,831"           '基準ｾﾝ断耐力
            OhbariHyo1(0, 2) = "4.000(c)(d)"                       '高さ
            OhbariHyo1(1, 2) = "105X300"          '片 筋
            OhbariHyo1(2, 2) = "105X330"          '筋違
            OhbariHyo1(3, 2) = "16,040"           '基準ｾﾝ断耐力
            ' Entries 3 to 5 repeat the height labels of entries 0 to 2, and entries 6 to 8 repeat
            ' them again, so the nine entries form three groups of three. Within each group the
            ' column-3 figure grows with the label, for example 10,420, then 14,031, then 20,840
            ' here.
            OhbariHyo1(0, 3) = "2.000(a)"                       '高さ
            OhbariHyo1(1, 3) = "105X240"          '片 筋
            OhbariHyo1(2, 3) = "105X210"          '筋違
            OhbariHyo1(3, 3) = "10,420"          '基準ｾﾝ断耐力
            OhbariHyo1(0, 4) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 4) = "105X270"            '片 筋
            OhbariHyo1(2, 4) = "105X270"            '筋違
            OhbariHyo1(3, 4) = "14,031"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 5) = "4.000(c)(d)"                    '高さ
            ' A "-" is stored where no size is given, so code that splits these cells at "X" will
            ' meet cells without one. In this table only column 1 of entry 5 holds a dash, while
            ' entry 8 below holds dashes in both size columns.
            OhbariHyo1(1, 5) = "-"             '片 筋
            OhbariHyo1(2, 5) = "105X360"             '筋違
            OhbariHyo1(3, 5) = "20,840"              '基準ｾﾝ断耐力
            OhbariHyo1(0, 6) = "2.000(a)"                       '高さ
            OhbariHyo1(1, 6) = "105X270"               '片 筋
            OhbariHyo1(2, 6) = "105X240"               '筋違
            OhbariHyo1(3, 6) = "12,820"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 7) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 7) = "105X330"               '片 筋
            OhbariHyo1(2, 7) = "105X270"               '筋違
            OhbariHyo1(3, 7) = "17,231"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 8) = "4.000(c)(d)"                    '高さ
            OhbariHyo1(1, 8) = "-"             '片 筋
            OhbariHyo1(2, 8) = "-"             '筋違
            ' The column-3 figures are the same nine strings in both arrays and in both branches;
            ' only the size columns differ. A change to one figure therefore has to be repeated in
            ' four places.
            OhbariHyo1(3, 8) = "25,640"             '基準ｾﾝ断耐力
            '弱軸方向--------
            OhbariHyo2(0, 0) = "2.000(a)"                       '高さ
            ' OhbariHyo2 has the same layout, height labels and figures as OhbariHyo1, but every
            ' size it holds starts with 120X where OhbariHyo1 uses 105X.
            OhbariHyo2(1, 0) = "120X210"           '片 筋
            OhbariHyo2(2, 0) = "120X180"           '筋違
            OhbariHyo2(3, 0) = "8,020"            '基準ｾﾝ断耐力
            OhbariHyo2(0, 1) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 1) = "120X240"           '片 筋
            OhbariHyo2(2, 1) = "120X240"           '筋違
            OhbariHyo2(3, 1) = "10,831"           '基準ｾﾝ断耐力
            OhbariHyo2(0, 2) = "4.000(c)(d)"                       '高さ
            OhbariHyo2(1, 2) = "120X270"          '片 筋
            OhbariHyo2(2, 2) = "120X330"          '筋違
            OhbariHyo2(3, 2) = "16,040"           '基準ｾﾝ断耐力
            OhbariHyo2(0, 3) = "2.000(a)"                       '高さ
            OhbariHyo2(1, 3) = "120X240"          '片 筋
            OhbariHyo2(2, 3) = "120X210"          '筋違
            OhbariHyo2(3, 3) = "10,420"          '基準ｾﾝ断耐力
            OhbariHyo2(0, 4) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 4) = "120X270"            '片 筋
            OhbariHyo2(2, 4) = "120X240"            '筋違
            OhbariHyo2(3, 4) = "14,031"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 5) = "4.000(c)(d)"                    '高さ
            ' Unlike entry 5 of OhbariHyo1, both size columns of this entry are filled.
            OhbariHyo2(1, 5) = "120X330"             '片 筋
            OhbariHyo2(2, 5) = "120X360"             '筋違
            OhbariHyo2(3, 5) = "20,840"              '基準ｾﾝ断耐力
            OhbariHyo2(0, 6) = "2.000(a)"                       '高さ
            OhbariHyo2(1, 6) = "120X240"               '片 筋
            OhbariHyo2(2, 6) = "120X210"               '筋違
            OhbariHyo2(3, 6) = "12,820"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 7) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 7) = "120X300"               '片 筋
            OhbariHyo2(2, 7) = "120X270"               '筋違
            OhbariHyo2(3, 7) = "17,231"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 8) = "4.000(c)(d)"                    '高さ
            OhbariHyo2(1, 8) = "-"             '片 筋
            OhbariHyo2(2, 8) = "-"             '筋違
            OhbariHyo2(3, 8) = "25,640"             '基準ｾﾝ断耐力
        Else
            '-----[特殊建築物等の場合]----
            '強軸方向-------------------------
            OhbariHyo1(0, 0) = "2.000(a)"                       '高さ
            ' The Else set keeps the same labels, figures and dash positions as the JAS set for
            ' OhbariHyo1, but several size cells change. For example, entry 0 column 1 becomes
            ' 105X240 instead of 105X210, and entry 2 column 1 becomes 105X330 instead of 105X300.
            OhbariHyo1(1, 0) = "105X240"           '片 筋
            OhbariHyo1(2, 0) = "105X210"           '筋違
            OhbariHyo1(3, 0) = "8,020"              '基準ｾﾝ断耐力
            OhbariHyo1(0, 1) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 1) = "105X270"           '片 筋
            OhbariHyo1(2, 1) = "105X240"           '筋違
            OhbariHyo1(3, 1) = "10,831"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 2) = "4.000(c)(d)"                       '高さ
            OhbariHyo1(1, 2) = "105X330"          '片 筋
            OhbariHyo1(2, 2) = "105X330"          '筋違
            OhbariHyo1(3, 2) = "16,040"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 3) = "2.000(a)"                       '高さ
            OhbariHyo1(1, 3) = "105X270"          '片 筋
            OhbariHyo1(2, 3) = "105X210"          '筋違
            OhbariHyo1(3, 3) = "10,420"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 4) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 4) = "105X300"            '片 筋
            OhbariHyo1(2, 4) = "105X270"            '筋違
            OhbariHyo1(3, 4) = "14,031"              '基準ｾﾝ断耐力
            OhbariHyo1(0, 5) = "4.000(c)(d)"                    '高さ
            OhbariHyo1(1, 5) = "-"             '片 筋
            OhbariHyo1(2, 5) = "105X360"             '筋違
            OhbariHyo1(3, 5) = "20,840"                  '基準ｾﾝ断耐力
            OhbariHyo1(0, 6) = "2.000(a)"                       '高さ
            OhbariHyo1(1, 6) = "105X300"               '片 筋
            OhbariHyo1(2, 6) = "105X240"               '筋違
            OhbariHyo1(3, 6) = "12,820"              '基準ｾﾝ断耐力
            OhbariHyo1(0, 7) = "3.000(b)"                       '高さ
            OhbariHyo1(1, 7) = "105X330"               '片 筋
            OhbariHyo1(2, 7) = "105X270"               '筋違
            OhbariHyo1(3, 7) = "17,231"             '基準ｾﾝ断耐力
            OhbariHyo1(0, 8) = "4.000(c)(d)"                    '高さ
            OhbariHyo1(1, 8) = "-"             '片 筋
            OhbariHyo1(2, 8) = "-"             '筋違
            OhbariHyo1(3, 8) = "25,640"             '基準ｾﾝ断耐力
            '弱軸方向-------------------------
            OhbariHyo2(0, 0) = "2.000(a)"                       '高さ
            ' Entries 0 and 1 of OhbariHyo2 match the JAS set exactly; the differences start at
            ' entry 2, where column 1 becomes 120X300 instead of 120X270.
            OhbariHyo2(1, 0) = "120X210"           '片 筋
            OhbariHyo2(2, 0) = "120X180"           '筋違
            OhbariHyo2(3, 0) = "8,020"              '基準ｾﾝ断耐力
            OhbariHyo2(0, 1) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 1) = "120X240"           '片 筋
            OhbariHyo2(2, 1) = "120X240"           '筋違
            OhbariHyo2(3, 1) = "10,831"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 2) = "4.000(c)(d)"                       '高さ
            OhbariHyo2(1, 2) = "120X300"          '片 筋
            OhbariHyo2(2, 2) = "120X330"          '筋違
            OhbariHyo2(3, 2) = "16,040"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 3) = "2.000(a)"                       '高さ
            OhbariHyo2(1, 3) = "120X240"          '片 筋
            OhbariHyo2(2, 3) = "120X210"          '筋違
            OhbariHyo2(3, 3) = "10,420"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 4) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 4) = "120X300"            '片 筋
            OhbariHyo2(2, 4) = "120X240"            '筋違
            OhbariHyo2(3, 4) = "14,031"              '基準ｾﾝ断耐力
            OhbariHyo2(0, 5) = "4.000(c)(d)"                    '高さ
            ' Entry 5 here reads 120X360 in both size columns, whereas the JAS set has 120X330 in
            ' column 1.
            OhbariHyo2(1, 5) = "120X360"             '片 筋
            OhbariHyo2(2, 5) = "120X360"             '筋違
            OhbariHyo2(3, 5) = "20,840"                  '基準ｾﾝ断耐力
            OhbariHyo2(0, 6) = "2.000(a)"                       '高さ
            OhbariHyo2(1, 6) = "120X270"               '片 筋
            OhbariHyo2(2, 6) = "120X210"               '筋違
            OhbariHyo2(3, 6) = "12,820"              '基準ｾﾝ断耐力
            OhbariHyo2(0, 7) = "3.000(b)"                       '高さ
            OhbariHyo2(1, 7) = "120X330"               '片 筋
            OhbariHyo2(2, 7) = "120X270"               '筋違
            OhbariHyo2(3, 7) = "17,231"             '基準ｾﾝ断耐力
            OhbariHyo2(0, 8) = "4.000(c)(d)"                    '高さ
            ' In OhbariHyo2 only entry 8 carries dashes, in both branches.
            OhbariHyo2(1, 8) = "-"             '片 筋
            OhbariHyo2(2, 8) = "-"             '筋違
            OhbariHyo2(3, 8) = "25,640"             '基準ｾﾝ断耐力
        End If
    End Sub

    '********************************************************************************
    '　機能：母屋筋違表の設定(91㎝)
    '　引数：
    '　戻値：
    '　備考：
    '********************************************************************************
    Private Sub MoyaHyo91()
        ' Both values of MoyaKikaku lead to the same chain of tests: a general-area case, then six
        ' snow-area cases chosen by SekisetuMokuzai ("1.0m", "1.5m", "2.0m") and TokyuMokuzai
        ' ("等級１", "等級２"). If no test matches, no cell is written and MoyaHyo keeps whatever an
        ' earlier call left in it. The literals contain a full-width digit and half-width
        ' katakana, so under binary comparison the fields must hold exactly those characters.
        If MoyaKikaku = "JAS規格材" Then
            '一般地区の場合
            If ChiikiMokuzai = "一般地" Then
                ' When YaneSiage equals the slate-roof literal, row 1 is set to empty strings, so
                ' only row 0 carries sizes. Any other roof value, empty included, takes the Else
                ' path, which writes bracketed row-1 sizes.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' MoyaHyo must be sized at least 2 by 2. Only indexes 0 and 1 of each
                    ' dimension are written, so any larger part is left untouched.
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = "[90X90]"
                    MoyaHyo(1, 1) = "[90X90]"
                End If
                '多雪区域の場合
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                '【多雪地域】積雪深(m)　※杉又はＳＹＰ、またはベイツガ
                'その他（１）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' The condition above uses And, which evaluates all three string tests even
                    ' after one fails. This changes nothing here because each test is a plain
                    ' comparison.
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    ' Row 0 can differ across its columns within one case: here column 0 stays
                    ' 90X90 while column 1 rises to 105X105, and row 1 repeats those sizes in
                    ' brackets.
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[90X90]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                'その他（２）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                'その他（３）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                'その他（４）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    ' In this case only column 1 of row 1 moves to 105X120. The 2.0m 等級１ case
                    ' below writes the same four values.
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                'その他（５）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                'その他（６）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' For 2.0m with 等級２, row 0 is 105X120 even on the slate roof, the largest
                    ' row-0 size in the JAS set.
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            End If
            '一般地区の場合
        Else
            ' The non-JAS set checks the same conditions in the same order. Its general-area and
            ' slate-roof values match the JAS set, so any difference lies in the non-slate cells
            ' of the snow cases.
            If ChiikiMokuzai = "一般地" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = "[90X90]"
                    MoyaHyo(1, 1) = "[90X90]"
                End If
                '多雪区域の場合
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                '【多雪地域】積雪深(m)　※杉又はＳＹＰ、またはベイツガ
                'その他（１）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "105X105"
                    ' With 1.0m and 等級１ on a non-slate roof, the JAS set gives row 1 as [90X90],
                    ' [105X105], while this set gives [105X105] in both columns.
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                'その他（２）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    ' Here row 0 column 0 is 105X105, where the JAS set keeps 90X90 for the same
                    ' inputs.
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                'その他（３）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                'その他（４）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    ' For 1.5m with 等級２, this set puts [105X120] in both row-1 columns, while the
                    ' JAS set has [105X105] in column 0.
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                'その他（５）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    ' Row 0 is uneven here: column 0 is 105X120 and column 1 is 105X105, the
                    ' reverse of row 1's match with row 0 in the JAS set.
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                'その他（６）
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    ' Worked example: MoyaKikaku other than "JAS規格材", ChiikiMokuzai "多雪区域",
                    ' SekisetuMokuzai "2.0m", TokyuMokuzai "等級２" and a non-slate roof give
                    ' MoyaHyo(0,0) = 105X120, (0,1) = 105X120, (1,0) = [105X135] and (1,1) =
                    ' [105X120]. No other cell in this method is set to 105X135.
                    MoyaHyo(1, 0) = "[105X135]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            End If
        End If

    End Sub

End Class
