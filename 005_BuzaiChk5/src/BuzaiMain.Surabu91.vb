' Fills the form's shared lookup tables with fixed text values. Two slab routines write a 9-by-3
' grid into SurabuHyo and set TatemonoJuryo2. Four beam routines each write a 9-by-8 grid into
' HaikinHyo. Nothing is computed: a preset is chosen by exact text comparison of Kaisu with "平家建"
' and KisoHeight with "30", or by which routine is called, and every path writes every cell in its
' grid, so the last routine called wins completely. Numbers are stored as text, so readers must
' parse them and treat "補強筋なし", "※" and empty strings as non-numeric cells.
Partial Public Class BuzaiMain
    Inherits Form

    ''' <summary>
    ''' Loads the 91 slab table. The second index picks one of three span ranges, whose label sits
    ''' in row 0. Rows 1 and 2 hold two spacing strings, and rows 3 to 8 hold bar specs set by a
    ''' second branch. An index beyond the array's declared bounds would throw, so SurabuHyo must
    ''' allow at least (8, 2).
    ''' </summary>
    Private Sub Surabu91()

        ' Sets TatemonoJuryo2 and rows 0 to 2 in the same branch, so the weight figure always
        ' matches the spacing preset. Any Kaisu other than exactly "平家建", including an empty one,
        ' takes the Else preset.
        If Kaisu = "平家建" Then
            TatemonoJuryo2 = "4.00"

            '----- スラブ用等配筋表[91年度]延長2スパン(7.5m)以下 -----'
            SurabuHyo(0, 0) = "2.73以下"
            SurabuHyo(1, 0) = "D10@200S"
            ' An empty string, rather than a bar spec, means this spacing entry has no value; in
            ' the 平家建 preset, row 2 is empty in all three columns.
            SurabuHyo(2, 0) = ""

            SurabuHyo(0, 1) = "2.73を越え3.64以下"
            SurabuHyo(1, 1) = "D10@150S"
            SurabuHyo(2, 1) = ""

            SurabuHyo(0, 2) = "3.64を越え4.55以下"
            SurabuHyo(1, 2) = "D13@200S"
            SurabuHyo(2, 2) = ""

        Else
            TatemonoJuryo2 = "7.50"

            '----- スラブ用等配筋表[91年度]延長2スパン(7.5m)以下 -----'
            SurabuHyo(0, 0) = "2.73以下"
            SurabuHyo(1, 0) = "D10@150S"
            SurabuHyo(2, 0) = ""

            SurabuHyo(0, 1) = "2.73を越え3.64以下"
            SurabuHyo(1, 1) = "D13@150S"
            ' In the Else preset, row 2 is filled from the middle range upward, while column 0
            ' keeps it empty, so readers cannot treat row 2 as uniformly empty or uniformly
            ' filled.
            SurabuHyo(2, 1) = "D13@200D"

            SurabuHyo(0, 2) = "3.64を越え4.55以下"
            SurabuHyo(1, 2) = "D13@100S"
            SurabuHyo(2, 2) = "D13@150D"

        End If


        ' Kaisu is tested again, now nested with KisoHeight, which gives four presets for rows 3
        ' to 8. KisoHeight must equal the text "30" exactly, so "30.0" or " 30" falls into the
        ' Else preset.
        If Kaisu = "平家建" Then

            '----- スラブ用等配筋表[91年度]幅(900mm)(11行目) -----'
            If KisoHeight = "30" Then

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "補強筋なし"
                ' Example: with Kaisu = "平家建" and KisoHeight = "30", column 0 reads none, none,
                ' 1-D13, none, 1-D13, 1-D13 in rows 3 to 8, while the Else branch below leaves
                ' that column with a bar only in row 8.
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "補強筋なし"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D13"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "補強筋なし"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "補強筋なし"
                SurabuHyo(7, 1) = "1-D13"
                SurabuHyo(8, 1) = "1-D16"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "補強筋なし"
                SurabuHyo(5, 2) = "1-D13"
                SurabuHyo(6, 2) = "補強筋なし"
                SurabuHyo(7, 2) = "1-D13"
                SurabuHyo(8, 2) = "1-D19"

            Else

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "補強筋なし"
                SurabuHyo(5, 0) = "補強筋なし"
                SurabuHyo(6, 0) = "補強筋なし"
                SurabuHyo(7, 0) = "補強筋なし"
                SurabuHyo(8, 0) = "1-D13"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "補強筋なし"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "補強筋なし"
                SurabuHyo(7, 1) = "1-D13"
                SurabuHyo(8, 1) = "1-D16"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "補強筋なし"
                SurabuHyo(5, 2) = "1-D13"
                SurabuHyo(6, 2) = "補強筋なし"
                SurabuHyo(7, 2) = "1-D13"
                SurabuHyo(8, 2) = "1-D16"
            End If

        Else
            '----- スラブ用等配筋表[91年度]幅(900mm)(11行目) -----'

            If KisoHeight = "30" Then

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "1-D13"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "1-D13"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D19"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "1-D13"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "1-D13"
                SurabuHyo(7, 1) = "1-D16"
                ' "※" replaces a bar spec in row 8 for the two larger ranges. It is not a bar
                ' size, so code that splits strings like "1-D16" on the hyphen must check for it
                ' first.
                SurabuHyo(8, 1) = "※"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D16"
                SurabuHyo(6, 2) = "1-D13"
                SurabuHyo(7, 2) = "1-D19"
                SurabuHyo(8, 2) = "※"
            Else
                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "補強筋なし"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "補強筋なし"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D13"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "1-D13"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "1-D13"
                SurabuHyo(7, 1) = "1-D13"
                SurabuHyo(8, 1) = "1-D19"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D13"
                SurabuHyo(6, 2) = "1-D13"
                SurabuHyo(7, 2) = "1-D16"
                SurabuHyo(8, 2) = "※"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same cell layout and branch structure as Surabu91, but with different range labels
    ''' in row 0 and different bar strings. Every path writes all 27 cells, so calling it after
    ''' Surabu91 replaces that table entirely.
    ''' </summary>
    Private Sub Surabu100()

        If Kaisu = "平家建" Then
            TatemonoJuryo2 = "4.00"

            '----- スラブ用等配筋表[100年度]延長2スパン(7.5m)以下 -----'
            SurabuHyo(0, 0) = "3.00以下"
            SurabuHyo(1, 0) = "D10@200S"
            SurabuHyo(2, 0) = ""

            SurabuHyo(0, 1) = "3.00を越え4.00以下"
            SurabuHyo(1, 1) = "D10@150S"
            SurabuHyo(2, 1) = ""

            SurabuHyo(0, 2) = "4.00を越え5.00以下"
            SurabuHyo(1, 2) = "D13@150S"
            SurabuHyo(2, 2) = ""

        Else
            ' TatemonoJuryo2 gets the same "7.50" as in Surabu91, so this value alone does not
            ' show which slab preset is loaded.
            TatemonoJuryo2 = "7.50"

            '----- スラブ用等配筋表[100年度]延長2スパン(7.5m)以下 -----'
            SurabuHyo(0, 0) = "3.00以下"
            SurabuHyo(1, 0) = "D10@150S"
            SurabuHyo(2, 0) = "D10@200D"

            SurabuHyo(0, 1) = "3.00を越え4.00以下"
            SurabuHyo(1, 1) = "D13@100S"
            SurabuHyo(2, 1) = "D13@200D"

            SurabuHyo(0, 2) = "4.00を越え5.00以下"
            ' Here row 1 is empty while row 2 holds a value, the reverse of the 平家建 rows, so an
            ' empty string can appear in either spacing row.
            SurabuHyo(1, 2) = ""
            SurabuHyo(2, 2) = "D13@150D"

        End If


        ' The header comment below names a load limit instead of the width named in Surabu91, but
        ' the cells written follow the same rows 3 to 8 layout.
        If Kaisu = "平家建" Then
            '----- スラブ用等配筋表[100年度]積載荷重(400kg/㎡)まで(11行目) -----'

            If KisoHeight = "30" Then

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "補強筋なし"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "補強筋なし"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D16"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "1-D13"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "補強筋なし"
                SurabuHyo(7, 1) = "1-D13"
                SurabuHyo(8, 1) = "1-D19"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D13"
                SurabuHyo(6, 2) = "1-D13"
                SurabuHyo(7, 2) = "1-D16"
                SurabuHyo(8, 2) = "※"
            Else

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "補強筋なし"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "補強筋なし"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D13"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "補強筋なし"
                SurabuHyo(5, 1) = "1-D13"
                SurabuHyo(6, 1) = "補強筋なし"
                SurabuHyo(7, 1) = "1-D13"
                SurabuHyo(8, 1) = "1-D16"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D13"
                SurabuHyo(6, 2) = "補強筋なし"
                SurabuHyo(7, 2) = "1-D13"
                SurabuHyo(8, 2) = "1-D19"
            End If
        Else

            '----- スラブ用等配筋表[100年度]積載荷重(400kg/㎡)まで(11行目) -----'

            If KisoHeight = "30" Then

                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "1-D13"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "1-D13"
                SurabuHyo(7, 0) = "1-D16"
                SurabuHyo(8, 0) = "※"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "1-D13"
                SurabuHyo(5, 1) = "1-D19"
                SurabuHyo(6, 1) = "1-D13"
                SurabuHyo(7, 1) = "1-D19"
                SurabuHyo(8, 1) = "※"

                ' Only this preset, across both slab routines, puts a bar spec in row 3 instead of
                ' "補強筋なし". Its column 2 also has "※" in both rows 7 and 8.
                SurabuHyo(3, 2) = "1-D13"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D19"
                SurabuHyo(6, 2) = "1-D13"
                SurabuHyo(7, 2) = "※"
                SurabuHyo(8, 2) = "※"

            Else
                SurabuHyo(3, 0) = "補強筋なし"
                SurabuHyo(4, 0) = "1-D13"
                SurabuHyo(5, 0) = "1-D13"
                SurabuHyo(6, 0) = "1-D13"
                SurabuHyo(7, 0) = "1-D13"
                SurabuHyo(8, 0) = "1-D19"

                SurabuHyo(3, 1) = "補強筋なし"
                SurabuHyo(4, 1) = "1-D13"
                SurabuHyo(5, 1) = "1-D16"
                SurabuHyo(6, 1) = "1-D13"
                SurabuHyo(7, 1) = "1-D16"
                SurabuHyo(8, 1) = "※"

                SurabuHyo(3, 2) = "補強筋なし"
                SurabuHyo(4, 2) = "1-D13"
                SurabuHyo(5, 2) = "1-D16"
                SurabuHyo(6, 2) = "1-D13"
                SurabuHyo(7, 2) = "1-D19"
                SurabuHyo(8, 2) = "※"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads one of four alternative 91 beam tables; the caller picks the variant by choosing which
    ''' routine to call. The second index runs 0 to 7 over eight ranges labelled in row 0. Rows 1,
    ''' 2, 3, 5 and 7 hold numeric text, and rows 4, 6 and 8 hold a bar spec, "補強筋なし" or "※". Rows
    ''' 1, 3, 5 and 7 are identical in all four variants, so switching variants changes only rows 2,
    ''' 4, 6 and 8.
    ''' </summary>
    Private Sub HaikinHyo91_12_30()

        '----- 梁筋の最小本数[91年度]梁幅かぶり12cm,くりあき空き30cm -----'
        HaikinHyo(0, 0) = "1.0以下"
        HaikinHyo(1, 0) = "5.3"
        HaikinHyo(2, 0) = "0.14"       '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 0) = "4.8"
        HaikinHyo(4, 0) = "補強筋なし"
        HaikinHyo(5, 0) = "7.2"
        HaikinHyo(6, 0) = "補強筋なし"
        HaikinHyo(7, 0) = "9.6"
        HaikinHyo(8, 0) = "補強筋なし"

        HaikinHyo(0, 1) = "1.4以下"
        HaikinHyo(1, 1) = "7.4"
        HaikinHyo(2, 1) = "0.20"       '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 1) = "6.7"
        HaikinHyo(4, 1) = "補強筋なし"
        HaikinHyo(5, 1) = "10.1"
        HaikinHyo(6, 1) = "補強筋なし"
        HaikinHyo(7, 1) = "13.5"
        HaikinHyo(8, 1) = "1-D13"

        HaikinHyo(0, 2) = "1.6以下"
        HaikinHyo(1, 2) = "8.5"
        HaikinHyo(2, 2) = "0.23"       '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 2) = "7.7"
        HaikinHyo(4, 2) = "補強筋なし"
        HaikinHyo(5, 2) = "11.6"
        HaikinHyo(6, 2) = "1-D13"
        HaikinHyo(7, 2) = "15.4"
        HaikinHyo(8, 2) = "1-D13"

        HaikinHyo(0, 3) = "1.8以下"
        HaikinHyo(1, 3) = "9.5"
        HaikinHyo(2, 3) = "0.26"
        HaikinHyo(3, 3) = "8.7"
        HaikinHyo(4, 3) = "補強筋なし"
        HaikinHyo(5, 3) = "13.0"
        HaikinHyo(6, 3) = "1-D13"
        HaikinHyo(7, 3) = "17.3"
        HaikinHyo(8, 3) = "1-D13"

        HaikinHyo(0, 4) = "2.8以下"
        HaikinHyo(1, 4) = "14.8"
        HaikinHyo(2, 4) = "0.40"
        HaikinHyo(3, 4) = "13.5"
        HaikinHyo(4, 4) = "1-D13"
        HaikinHyo(5, 4) = "20.2"
        HaikinHyo(6, 4) = "1-D13"
        HaikinHyo(7, 4) = "27.0"
        HaikinHyo(8, 4) = "1-D16"

        HaikinHyo(0, 5) = "3.7以下"
        HaikinHyo(1, 5) = "19.6"
        HaikinHyo(2, 5) = "0.53"       '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 5) = "17.8"   '下記の表の梁幅35㎝大はH1~H3より求めた値'
        HaikinHyo(4, 5) = "1-D13"  'H≧95cm以外(括弧内は)'
        ' Only the value assigned in code is stored. The figure in the trailing comment has no
        ' effect on the table.
        HaikinHyo(5, 5) = "26.7"   '26.8'
        HaikinHyo(6, 5) = "1-D16"  '1-D13'
        HaikinHyo(7, 5) = "35.6"   '35.7'
        HaikinHyo(8, 5) = "1-D19"  '1-D16'

        HaikinHyo(0, 6) = "4.7以下"
        HaikinHyo(1, 6) = "24.9"
        HaikinHyo(2, 6) = "0.68"
        HaikinHyo(3, 6) = "22.6"
        HaikinHyo(4, 6) = "1-D13"
        HaikinHyo(5, 6) = "34.0"
        HaikinHyo(6, 6) = "1-D19"
        HaikinHyo(7, 6) = "45.3"
        ' From column 6 on, this variant puts "※" in row 8, and at column 7 also in row 6, so
        ' readers of the high ranges must expect the marker in more than one bar row.
        HaikinHyo(8, 6) = "※"

        HaikinHyo(0, 7) = "5.6以下"
        HaikinHyo(1, 7) = "29.6"
        HaikinHyo(2, 7) = "0.81"
        HaikinHyo(3, 7) = "27.0"
        HaikinHyo(4, 7) = "1-D16"
        HaikinHyo(5, 7) = "40.5"
        HaikinHyo(6, 7) = "※"
        HaikinHyo(7, 7) = "53.9"
        HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Differs from HaikinHyo91_12_30 only in rows 2, 4, 6 and 8. For example, column 0 row 2 is
    ''' "0.11" here against "0.14" there, and "※" appears only once, in row 8 of column 7.
    ''' </summary>
    Private Sub HaikinHyo91_12_40()

        '----- 梁筋の最小本数[91年度]梁幅かぶり12cm,くりあき空き40cm -----'
        HaikinHyo(0, 0) = "1.0以下"
        HaikinHyo(1, 0) = "5.3"
        HaikinHyo(2, 0) = "0.11"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 0) = "4.8"
        HaikinHyo(4, 0) = "補強筋なし"
        HaikinHyo(5, 0) = "7.2"
        HaikinHyo(6, 0) = "補強筋なし"
        HaikinHyo(7, 0) = "9.6"
        HaikinHyo(8, 0) = "補強筋なし"

        HaikinHyo(0, 1) = "1.4以下"
        HaikinHyo(1, 1) = "7.4"
        HaikinHyo(2, 1) = "0.16"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 1) = "6.7"
        HaikinHyo(4, 1) = "補強筋なし"
        HaikinHyo(5, 1) = "10.1"
        HaikinHyo(6, 1) = "補強筋なし"
        HaikinHyo(7, 1) = "13.5"
        HaikinHyo(8, 1) = "補強筋なし"

        HaikinHyo(0, 2) = "1.6以下"
        HaikinHyo(1, 2) = "8.5"
        HaikinHyo(2, 2) = "0.18"
        HaikinHyo(3, 2) = "7.7"
        HaikinHyo(4, 2) = "補強筋なし"
        HaikinHyo(5, 2) = "11.6"
        HaikinHyo(6, 2) = "補強筋なし"
        HaikinHyo(7, 2) = "15.4"
        HaikinHyo(8, 2) = "1-D13"

        HaikinHyo(0, 3) = "1.8以下"
        HaikinHyo(1, 3) = "9.5"
        HaikinHyo(2, 3) = "0.20"
        HaikinHyo(3, 3) = "8.7"
        HaikinHyo(4, 3) = "補強筋なし"
        HaikinHyo(5, 3) = "13.0"
        HaikinHyo(6, 3) = "補強筋なし"
        HaikinHyo(7, 3) = "17.3"
        HaikinHyo(8, 3) = "1-D13"

        HaikinHyo(0, 4) = "2.8以下"
        HaikinHyo(1, 4) = "14.8"
        HaikinHyo(2, 4) = "0.31"
        HaikinHyo(3, 4) = "13.5"
        HaikinHyo(4, 4) = "補強筋なし"
        HaikinHyo(5, 4) = "20.2"
        HaikinHyo(6, 4) = "1-D13"
        HaikinHyo(7, 4) = "27.0"
        HaikinHyo(8, 4) = "1-D13"

        HaikinHyo(0, 5) = "3.7以下"
        HaikinHyo(1, 5) = "19.6"
        HaikinHyo(2, 5) = "0.41"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 5) = "17.8"      ' 0.39でもよいかも…'
        HaikinHyo(4, 5) = "1-D13"
        HaikinHyo(5, 5) = "26.7"
        HaikinHyo(6, 5) = "1-D13"
        HaikinHyo(7, 5) = "35.6"
        HaikinHyo(8, 5) = "1-D16"

        HaikinHyo(0, 6) = "4.7以下"
        HaikinHyo(1, 6) = "24.9"
        HaikinHyo(2, 6) = "0.53"
        HaikinHyo(3, 6) = "22.6"
        HaikinHyo(4, 6) = "1-D13"
        HaikinHyo(5, 6) = "34.0"
        HaikinHyo(6, 6) = "1-D16"
        HaikinHyo(7, 6) = "45.3"
        HaikinHyo(8, 6) = "1-D19"

        HaikinHyo(0, 7) = "5.6以下"
        HaikinHyo(1, 7) = "29.6"
        HaikinHyo(2, 7) = "0.63"
        HaikinHyo(3, 7) = "27.0"
        HaikinHyo(4, 7) = "1-D13"
        HaikinHyo(5, 7) = "40.5"
        HaikinHyo(6, 7) = "1-D19"
        HaikinHyo(7, 7) = "53.9"
        HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Its bar rows 4, 6 and 8 match HaikinHyo91_12_40 cell for cell, so only row 2 tells the two
    ''' apart. Column 0 is "0.11" in both, but column 7 gives "0.60" here against "0.63" there.
    ''' </summary>
    Private Sub HaikinHyo91_24_30()

        '----- 梁筋の最小本数[91年度]梁幅かぶり24cm,くりあき空き30cm -----'
        HaikinHyo(0, 0) = "1.0以下"
        HaikinHyo(1, 0) = "5.3"
        HaikinHyo(2, 0) = "0.11"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 0) = "4.8"
        HaikinHyo(4, 0) = "補強筋なし"
        HaikinHyo(5, 0) = "7.2"
        HaikinHyo(6, 0) = "補強筋なし"
        HaikinHyo(7, 0) = "9.6"
        HaikinHyo(8, 0) = "補強筋なし"

        HaikinHyo(0, 1) = "1.4以下"
        HaikinHyo(1, 1) = "7.4"
        HaikinHyo(2, 1) = "0.15"      '上記がH1~H3よりもとめた値'
        HaikinHyo(3, 1) = "6.7"
        HaikinHyo(4, 1) = "補強筋なし"
        HaikinHyo(5, 1) = "10.1"
        HaikinHyo(6, 1) = "補強筋なし"
        HaikinHyo(7, 1) = "13.5"
        HaikinHyo(8, 1) = "補強筋なし"

        HaikinHyo(0, 2) = "1.6以下"
        HaikinHyo(1, 2) = "8.5"
        HaikinHyo(2, 2) = "0.17"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 2) = "7.7"
        HaikinHyo(4, 2) = "補強筋なし"
        HaikinHyo(5, 2) = "11.6"
        HaikinHyo(6, 2) = "補強筋なし"
        HaikinHyo(7, 2) = "15.4"
        HaikinHyo(8, 2) = "1-D13"

        HaikinHyo(0, 3) = "1.8以下"
        HaikinHyo(1, 3) = "9.5"
        HaikinHyo(2, 3) = "0.19"      '上記がH1~H3よりもとめた値'
        HaikinHyo(3, 3) = "8.7"
        HaikinHyo(4, 3) = "補強筋なし"
        HaikinHyo(5, 3) = "13.0"
        HaikinHyo(6, 3) = "補強筋なし"
        HaikinHyo(7, 3) = "17.3"
        HaikinHyo(8, 3) = "1-D13"

        HaikinHyo(0, 4) = "2.8以下"
        HaikinHyo(1, 4) = "14.8"
        HaikinHyo(2, 4) = "0.30"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 4) = "13.5"      '0.31でもよい'
        HaikinHyo(4, 4) = "補強筋なし"
        HaikinHyo(5, 4) = "20.2"
        HaikinHyo(6, 4) = "1-D13"
        HaikinHyo(7, 4) = "27.0"
        HaikinHyo(8, 4) = "1-D13"

        HaikinHyo(0, 5) = "3.7以下"
        HaikinHyo(1, 5) = "19.6"
        HaikinHyo(2, 5) = "0.40"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 5) = "17.8"
        HaikinHyo(4, 5) = "1-D13"
        HaikinHyo(5, 5) = "26.7"
        HaikinHyo(6, 5) = "1-D13"
        HaikinHyo(7, 5) = "35.6"
        HaikinHyo(8, 5) = "1-D16"

        HaikinHyo(0, 6) = "4.7以下"
        HaikinHyo(1, 6) = "24.9"
        HaikinHyo(2, 6) = "0.50"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 6) = "22.6"
        HaikinHyo(4, 6) = "1-D13"
        HaikinHyo(5, 6) = "34.0"
        HaikinHyo(6, 6) = "1-D16"
        HaikinHyo(7, 6) = "45.3"
        HaikinHyo(8, 6) = "1-D19"

        HaikinHyo(0, 7) = "5.6以下"
        HaikinHyo(1, 7) = "29.6"
        HaikinHyo(2, 7) = "0.60"
        HaikinHyo(3, 7) = "27.0"
        HaikinHyo(4, 7) = "1-D13"
        HaikinHyo(5, 7) = "40.5"
        HaikinHyo(6, 7) = "1-D19"
        HaikinHyo(7, 7) = "53.9"
        HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Row 2 is the smallest of the four variants in every column, starting with "0.09" at column
    ''' 0. No cell holds "※", and row 8 stays "補強筋なし" for columns 0 to 3.
    ''' </summary>
    Private Sub HaikinHyo91_24_40()

        '----- 梁筋の最小本数[91年度]梁幅かぶり24cm,くりあき空き40cm -----'
        HaikinHyo(0, 0) = "1.0以下"
        HaikinHyo(1, 0) = "5.3"
        HaikinHyo(2, 0) = "0.09"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 0) = "4.8"
        HaikinHyo(4, 0) = "補強筋なし"
        HaikinHyo(5, 0) = "7.2"
        HaikinHyo(6, 0) = "補強筋なし"
        HaikinHyo(7, 0) = "9.6"
        HaikinHyo(8, 0) = "補強筋なし"

        HaikinHyo(0, 1) = "1.4以下"
        HaikinHyo(1, 1) = "7.4"
        HaikinHyo(2, 1) = "0.12"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 1) = "6.7"
        HaikinHyo(4, 1) = "補強筋なし"
        HaikinHyo(5, 1) = "10.1"
        HaikinHyo(6, 1) = "補強筋なし"
        HaikinHyo(7, 1) = "13.5"
        HaikinHyo(8, 1) = "補強筋なし"

        HaikinHyo(0, 2) = "1.6以下"
        HaikinHyo(1, 2) = "8.5"
        HaikinHyo(2, 2) = "0.14"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 2) = "7.7"
        HaikinHyo(4, 2) = "補強筋なし"
        HaikinHyo(5, 2) = "11.6"
        HaikinHyo(6, 2) = "補強筋なし"
        HaikinHyo(7, 2) = "15.4"
        HaikinHyo(8, 2) = "補強筋なし"

        HaikinHyo(0, 3) = "1.8以下"
        HaikinHyo(1, 3) = "9.5"
        HaikinHyo(2, 3) = "0.16"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 3) = "8.7"
        HaikinHyo(4, 3) = "補強筋なし"
        HaikinHyo(5, 3) = "13.0"
        HaikinHyo(6, 3) = "補強筋なし"
        HaikinHyo(7, 3) = "17.3"
        HaikinHyo(8, 3) = "補強筋なし"

        HaikinHyo(0, 4) = "2.8以下"
        HaikinHyo(1, 4) = "14.8"
        HaikinHyo(2, 4) = "0.25"
        HaikinHyo(3, 4) = "13.5"
        HaikinHyo(4, 4) = "補強筋なし"
        HaikinHyo(5, 4) = "20.2"
        HaikinHyo(6, 4) = "1-D13"
        HaikinHyo(7, 4) = "27.0"
        HaikinHyo(8, 4) = "1-D13"

        HaikinHyo(0, 5) = "3.7以下"
        HaikinHyo(1, 5) = "19.6"
        HaikinHyo(2, 5) = "0.33"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 5) = "17.8"
        HaikinHyo(4, 5) = "補強筋なし"
        HaikinHyo(5, 5) = "26.7"
        HaikinHyo(6, 5) = "1-D13"
        HaikinHyo(7, 5) = "35.6"
        HaikinHyo(8, 5) = "1-D13"

        HaikinHyo(0, 6) = "4.7以下"
        HaikinHyo(1, 6) = "24.9"
        HaikinHyo(2, 6) = "0.42"
        HaikinHyo(3, 6) = "22.6"
        HaikinHyo(4, 6) = "1-D13"
        HaikinHyo(5, 6) = "34.0"
        HaikinHyo(6, 6) = "1-D13"
        HaikinHyo(7, 6) = "45.3"
        HaikinHyo(8, 6) = "1-D16"

        HaikinHyo(0, 7) = "5.6以下"
        HaikinHyo(1, 7) = "29.6"
        HaikinHyo(2, 7) = "0.49"      '上記がH1~H3より求めた場合の値'
        HaikinHyo(3, 7) = "27.0"
        HaikinHyo(4, 7) = "1-D13"
        HaikinHyo(5, 7) = "40.5"
        HaikinHyo(6, 7) = "1-D16"
        HaikinHyo(7, 7) = "53.9"
        ' Column 7 is the highest second index written by every beam routine, so HaikinHyo must be
        ' declared with bounds of at least (8, 7).
        HaikinHyo(8, 7) = "1-D19"

    End Sub

End Class
