' Fills class-level two-dimensional string tables with fixed lookup data. HaikinHyo gets an
' eight-row reinforcement table, and NetaHyo1 and NetaHyo2 get six-row section tables whose
' numbers depend on NetaKikaku. In every table the first index selects the column and the second
' selects the row. Every cell is a string, including the numeric ones, so readers must convert
' them; with Option Strict Off that conversion can happen implicitly. NetaHyo91 and NetaHyo100
' overwrite exactly the same cells with the same labels but different numbers, so the one called
' last decides what later readers see, and NetaKikaku must be set before either runs.
Option Strict Off
Option Explicit On
Partial Public Class BuzaiMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Writes columns 0 to 8 of rows 0 to 7 and nothing else, so HaikinHyo needs upper bounds of at
    ''' least 8 and 7. Otherwise the first out-of-range write raises an IndexOutOfRangeException.
    ''' </summary>
    Private Sub HaikinHyo100_45_40()

        '【長期計算用】配筋表1（幅100mm　せい45mm　かぶり厚40mm）
        '【ヘリ空き】
        HaikinHyo(0, 0) = "1.0以下"
        ' Column 1 and column 3 hold the same number in every row, for example 5.3 and 5.3 here
        ' and 29.6 and 29.6 in the last row.
        HaikinHyo(1, 0) = "5.3"
        ' Column 2 is the only column with two decimals, and it rises row by row from 0.06 to
        ' 0.36. Storing it as text keeps a trailing zero such as "0.10" exactly as written.
        HaikinHyo(2, 0) = "0.06"
        HaikinHyo(3, 0) = "5.3"
        ' Columns 4, 6 and 8 hold either 補強筋なし or a bar designation such as 1-D13. Within a row a
        ' bar appears first in column 8, then in 6, then in 4, and once a column shows a bar,
        ' every later row shows one in that column too.
        HaikinHyo(4, 0) = "補強筋なし"
        HaikinHyo(5, 0) = "7.9"
        HaikinHyo(6, 0) = "補強筋なし"
        HaikinHyo(7, 0) = "10.6"
        HaikinHyo(8, 0) = "補強筋なし"

        ' Each block fills one row, and the column 0 limit grows from row to row: 1.0, 1.4, 1.6,
        ' 1.8, 2.8, 3.7, 4.7, 5.6. Because of the 以下 suffix the label is display text that a
        ' strict parse such as Double.Parse would reject.
        HaikinHyo(0, 1) = "1.4以下"
        HaikinHyo(1, 1) = "7.4"
        HaikinHyo(2, 1) = "0.09"
        HaikinHyo(3, 1) = "7.4"
        HaikinHyo(4, 1) = "補強筋なし"
        HaikinHyo(5, 1) = "11.1"
        HaikinHyo(6, 1) = "補強筋なし"
        HaikinHyo(7, 1) = "14.5"
        HaikinHyo(8, 1) = "補強筋なし"

        HaikinHyo(0, 2) = "1.6以下"
        HaikinHyo(1, 2) = "8.5"
        HaikinHyo(2, 2) = "0.10"
        HaikinHyo(3, 2) = "8.5"
        HaikinHyo(4, 2) = "補強筋なし"
        HaikinHyo(5, 2) = "12.7"
        HaikinHyo(6, 2) = "補強筋なし"
        HaikinHyo(7, 2) = "16.9"
        HaikinHyo(8, 2) = "補強筋なし"

        HaikinHyo(0, 3) = "1.8以下"
        HaikinHyo(1, 3) = "9.5"
        HaikinHyo(2, 3) = "0.12"
        HaikinHyo(3, 3) = "9.5"
        HaikinHyo(4, 3) = "補強筋なし"
        HaikinHyo(5, 3) = "14.3"
        HaikinHyo(6, 3) = "補強筋なし"
        HaikinHyo(7, 3) = "19.1"
        HaikinHyo(8, 3) = "補強筋なし"

        ' Row 4 is the first row where any reinforcement column holds a bar, and only column 8
        ' gets 1-D13 here.
        HaikinHyo(0, 4) = "2.8以下"
        HaikinHyo(1, 4) = "14.8"
        HaikinHyo(2, 4) = "0.18"
        HaikinHyo(3, 4) = "14.8"
        HaikinHyo(4, 4) = "補強筋なし"
        HaikinHyo(5, 4) = "22.2"
        HaikinHyo(6, 4) = "補強筋なし"
        HaikinHyo(7, 4) = "29.6"
        HaikinHyo(8, 4) = "1-D13"

        HaikinHyo(0, 5) = "3.7以下"
        HaikinHyo(1, 5) = "19.6"
        HaikinHyo(2, 5) = "0.24"
        HaikinHyo(3, 5) = "19.6"
        HaikinHyo(4, 5) = "補強筋なし"
        HaikinHyo(5, 5) = "29.4"
        HaikinHyo(6, 5) = "1-D13"
        HaikinHyo(7, 5) = "39.2"
        HaikinHyo(8, 5) = "1-D13"

        HaikinHyo(0, 6) = "4.7以下"
        HaikinHyo(1, 6) = "24.9"
        HaikinHyo(2, 6) = "0.30"
        HaikinHyo(3, 6) = "24.9"
        HaikinHyo(4, 6) = "補強筋なし"
        HaikinHyo(5, 6) = "37.3"
        HaikinHyo(6, 6) = "1-D13"
        HaikinHyo(7, 6) = "49.7"
        HaikinHyo(8, 6) = "1-D13"

        ' This is the last row, index 7, and the only one where column 4 holds a bar and column 8
        ' steps up to 1-D16. No row carries a limit above 5.6.
        HaikinHyo(0, 7) = "5.6以下"
        HaikinHyo(1, 7) = "29.6"
        HaikinHyo(2, 7) = "0.36"
        HaikinHyo(3, 7) = "29.6"
        HaikinHyo(4, 7) = "1-D13"
        HaikinHyo(5, 7) = "44.5"
        HaikinHyo(6, 7) = "1-D13"
        HaikinHyo(7, 7) = "59.3"
        HaikinHyo(8, 7) = "1-D16"

        '[arr1(8),arr2(7)]
        '①HAL_H11長期{とりあえずの値です} アイ側[あばら筋間隔S]	アイ側[あばら筋詳細]	アイ側[Qb（短期）]	アイ側[あばら筋間隔S]	アイ側[あばら筋詳細]	アイ側[あばら筋間隔S]	アイ側[あばら筋詳細]
        'A(0) A(1) A(2)    A(3)    A(4)     A(5)    A(6)     A(7)    A(8)
        '1.0以下	5.3	0.06	5.3	補強筋なし	7.9	補強筋なし	10.6	補強筋なし
        '1.4以下	7.4	0.09	7.4	補強筋なし	11.1	補強筋なし	14.5	補強筋なし
        '1.6以下	8.5	0.10	8.5	補強筋なし	12.7	補強筋なし	16.9	補強筋なし
        '1.8以下	9.5	0.12	9.5	補強筋なし	14.3	補強筋なし	19.1	補強筋なし
        '2.8以下	14.8	0.18	14.8	補強筋なし	22.2	補強筋なし	29.6	1-D13
        '3.7以下	19.6	0.24	19.6	補強筋なし	29.4	1-D13	39.2	1-D13
        '4.7以下	24.9	0.30	24.9	補強筋なし	37.3	1-D13	49.7	1-D13
        '5.6以下	29.6	0.36	29.6	1-D13	44.5	1-D13	59.3	1-D16

    End Sub


    ''' <summary>
    ''' Chooses one of two data sets by an exact match of NetaKikaku against "JAS規格材", and any other
    ''' value goes to the Else branch. Either branch writes columns 0 to 4 of rows 0 to 5 in both
    ''' NetaHyo1 and NetaHyo2, and cells outside that range keep whatever they held before.
    ''' </summary>
    Private Sub NetaHyo91()
        '長期と短期の断面寸法材料強度が同じものについてはどちらかにまとめても良い（ただし、材料が異なる場合、許容曲げ応力度と許容せん断応力度は注意のこと！

        '長期と短期の寸法違いのある材料でなおかつ最外径が同じもの
        'この形をNetaHyo1とNetaHyo2の２組作る必要がある
        'つまり、（寸法が違い）かつ（最外径も違う）もの
        'なるべくこのケースを避ける
        '最外径が違えば配置も違う


        '長期用
        '寸法　　燃えしろ　　曲げ許容　　せん断許容　かんな削り代　　寸法違いでも同じなら片方にまとめる事可能
        'M33X33	0.78	3.38	0.47	2.8	0.4
        'M39Ｘ39	0.94	4.68	0.54	3.1	0.4
        'M42Ｘ42	1.01	5.43	0.57	3.26	0.4


        'KameiChoujyoMei, NetaType2, NetaType3
        '　　　GyousyuType　 201が橋①、102が筋位
        'NO. ｸﾞﾚｰﾄﾞ GyousyuType　　KameiMei                 種類　外形W	M	F	K1	K2
        '91 特1種 227 桁 横継ぎ(E0105DH)  LVLBG II 45 X 90	1.75	1.87	1.95	1.40


        If NetaKikaku = "JAS規格材" Then

            '長期用
            'NetaHyo1(,)　長期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.31	1.40	1.46	1.04
            '通し柱45X60   	1.75	1.87	1.95	1.40
            '通し柱45X75   	2.18	2.34	2.43	1.75
            '通し柱45X90   	2.62	2.81	2.92	2.10
            '通し柱45X105	3.06	3.27	3.41	2.45
            '通し柱45X120	3.50	3.74	3.90	2.80

            NetaHyo1(0, 0) = "45 X 45" : NetaHyo1(1, 0) = "1.31" : NetaHyo1(2, 0) = "1.40" : NetaHyo1(3, 0) = "1.46" : NetaHyo1(4, 0) = "1.04"
            ' Values grow in proportion to the label's second dimension. For example, 1.31 × 60 /
            ' 45 = 1.747 is stored rounded as 1.75, and the 45 X 90 row holds 2.62, exactly twice
            ' 1.31.
            NetaHyo1(0, 1) = "45 X 60" : NetaHyo1(1, 1) = "1.75" : NetaHyo1(2, 1) = "1.87" : NetaHyo1(3, 1) = "1.95" : NetaHyo1(4, 1) = "1.40"
            NetaHyo1(0, 2) = "45 X 75" : NetaHyo1(1, 2) = "2.18" : NetaHyo1(2, 2) = "2.34" : NetaHyo1(3, 2) = "2.43" : NetaHyo1(4, 2) = "1.75"
            NetaHyo1(0, 3) = "45 X 90" : NetaHyo1(1, 3) = "2.62" : NetaHyo1(2, 3) = "2.81" : NetaHyo1(3, 3) = "2.92" : NetaHyo1(4, 3) = "2.10"
            NetaHyo1(0, 4) = "45 X 105" : NetaHyo1(1, 4) = "3.06" : NetaHyo1(2, 4) = "3.27" : NetaHyo1(3, 4) = "3.41" : NetaHyo1(4, 4) = "2.45"
            NetaHyo1(0, 5) = "45 X 120" : NetaHyo1(1, 5) = "3.50" : NetaHyo1(2, 5) = "3.74" : NetaHyo1(3, 5) = "3.90" : NetaHyo1(4, 5) = "2.80"

            '短期用
            'NetaHyo2(,)　短期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.06	1.14	1.19	0.92
            '通し柱45X60   	1.42	1.52	1.58	1.22
            '通し柱45X75   	1.78	1.90	1.98	1.53
            '通し柱45X90   	2.13	2.29	2.39	1.84
            '通し柱45X105	2.49	2.67	2.78	2.15
            '通し柱45X120	2.85	3.05	3.17	2.45

            NetaHyo2(0, 0) = "45 X 45" : NetaHyo2(1, 0) = "1.06" : NetaHyo2(2, 0) = "1.14" : NetaHyo2(3, 0) = "1.19" : NetaHyo2(4, 0) = "0.92"
            ' The short-term table uses the same six labels in the same row order as NetaHyo1, so
            ' one row index addresses the same section in both arrays.
            NetaHyo2(0, 1) = "45 X 60" : NetaHyo2(1, 1) = "1.42" : NetaHyo2(2, 1) = "1.52" : NetaHyo2(3, 1) = "1.58" : NetaHyo2(4, 1) = "1.22"
            NetaHyo2(0, 2) = "45 X 75" : NetaHyo2(1, 2) = "1.78" : NetaHyo2(2, 2) = "1.90" : NetaHyo2(3, 2) = "1.98" : NetaHyo2(4, 2) = "1.53"
            NetaHyo2(0, 3) = "45 X 90" : NetaHyo2(1, 3) = "2.13" : NetaHyo2(2, 3) = "2.29" : NetaHyo2(3, 3) = "2.39" : NetaHyo2(4, 3) = "1.84"
            NetaHyo2(0, 4) = "45 X 105" : NetaHyo2(1, 4) = "2.49" : NetaHyo2(2, 4) = "2.67" : NetaHyo2(3, 4) = "2.78" : NetaHyo2(4, 4) = "2.15"
            NetaHyo2(0, 5) = "45 X 120" : NetaHyo2(1, 5) = "2.85" : NetaHyo2(2, 5) = "3.05" : NetaHyo2(3, 5) = "3.17" : NetaHyo2(4, 5) = "2.45"

        Else

            '長期用
            'NetaHyo1(,)　長期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.21	1.30	1.36	1.04
            '通し柱45X60   	1.61	1.74	1.81	1.40
            '通し柱45X75   	2.02	2.17	2.26	1.75
            '通し柱45X90   	2.42	2.61	2.72	2.10
            '通し柱45X105	2.82	3.04	3.17	2.45
            '通し柱45X120	3.23	3.48	3.62	2.80

            NetaHyo1(0, 0) = "45 X 45" : NetaHyo1(1, 0) = "1.21" : NetaHyo1(2, 0) = "1.30" : NetaHyo1(3, 0) = "1.36" : NetaHyo1(4, 0) = "1.04"
            ' Only columns 1 to 3 change with the grade. Column 4 holds 1.04, 1.40, 1.75 and so on
            ' in both branches, and NetaHyo2 column 4 likewise matches across branches.
            NetaHyo1(0, 1) = "45 X 60" : NetaHyo1(1, 1) = "1.61" : NetaHyo1(2, 1) = "1.74" : NetaHyo1(3, 1) = "1.81" : NetaHyo1(4, 1) = "1.40"
            NetaHyo1(0, 2) = "45 X 75" : NetaHyo1(1, 2) = "2.02" : NetaHyo1(2, 2) = "2.17" : NetaHyo1(3, 2) = "2.26" : NetaHyo1(4, 2) = "1.75"
            NetaHyo1(0, 3) = "45 X 90" : NetaHyo1(1, 3) = "2.42" : NetaHyo1(2, 3) = "2.61" : NetaHyo1(3, 3) = "2.72" : NetaHyo1(4, 3) = "2.10"
            NetaHyo1(0, 4) = "45 X 105" : NetaHyo1(1, 4) = "2.82" : NetaHyo1(2, 4) = "3.04" : NetaHyo1(3, 4) = "3.17" : NetaHyo1(4, 4) = "2.45"
            NetaHyo1(0, 5) = "45 X 120" : NetaHyo1(1, 5) = "3.23" : NetaHyo1(2, 5) = "3.48" : NetaHyo1(3, 5) = "3.62" : NetaHyo1(4, 5) = "2.80"

            '短期用
            'NetaHyo2(,)　短期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	0.98	1.06	1.10	0.92
            '通し柱45X60   	1.31	1.41	1.47	1.22
            '通し柱45X75   	1.64	1.77	1.84	1.53
            '通し柱45X90   	1.97	2.12	2.21	1.84
            '通し柱45X105	2.30	2.48	2.58	2.15
            '通し柱45X120	2.63	2.83	2.95	2.45

            NetaHyo2(0, 0) = "45 X 45" : NetaHyo2(1, 0) = "0.98" : NetaHyo2(2, 0) = "1.06" : NetaHyo2(3, 0) = "1.10" : NetaHyo2(4, 0) = "0.92"
            ' The non-JAS short-term values are the smallest of the four sets in this method, for
            ' example 0.98 against 1.06 for 45 X 45, while column 4 stays 0.92 as in the JAS
            ' branch.
            NetaHyo2(0, 1) = "45 X 60" : NetaHyo2(1, 1) = "1.31" : NetaHyo2(2, 1) = "1.41" : NetaHyo2(3, 1) = "1.47" : NetaHyo2(4, 1) = "1.22"
            NetaHyo2(0, 2) = "45 X 75" : NetaHyo2(1, 2) = "1.64" : NetaHyo2(2, 2) = "1.77" : NetaHyo2(3, 2) = "1.84" : NetaHyo2(4, 2) = "1.53"
            NetaHyo2(0, 3) = "45 X 90" : NetaHyo2(1, 3) = "1.97" : NetaHyo2(2, 3) = "2.12" : NetaHyo2(3, 3) = "2.21" : NetaHyo2(4, 3) = "1.84"
            NetaHyo2(0, 4) = "45 X 105" : NetaHyo2(1, 4) = "2.30" : NetaHyo2(2, 4) = "2.48" : NetaHyo2(3, 4) = "2.58" : NetaHyo2(4, 4) = "2.15"
            NetaHyo2(0, 5) = "45 X 120" : NetaHyo2(1, 5) = "2.63" : NetaHyo2(2, 5) = "2.83" : NetaHyo2(3, 5) = "2.95" : NetaHyo2(4, 5) = "2.45"

        End If

    End Sub

    ''' <summary>
    ''' Uses the same layout, branch rule and cell range as NetaHyo91 but with lower figures, for
    ''' example 1.24 instead of 1.31 for the JAS long-term 45 X 45 row. Both methods write identical
    ''' cells, so calling this one after NetaHyo91 replaces every value NetaHyo91 set.
    ''' </summary>
    Private Sub NetaHyo100()
        '長期と短期の断面寸法材料強度が同じものについてはどちらかにまとめても良い（ただし、材料が異なる場合、許容曲げ応力度と許容せん断応力度は注意のこと！

        '長期と短期の寸法違いのある材料でなおかつ最外径が同じもの
        'この形をNetaHyo1とNetaHyo2の２組作る必要がある
        'つまり、（寸法が違い）かつ（最外径も違う）もの
        'なるべくこのケースを避ける
        '最外径が違えば配置も違う


        '長期用
        '寸法　　燃えしろ　　曲げ許容　　せん断許容　かんな削り代　　寸法違いでも同じなら片方にまとめる事可能
        'M33X33	0.78	3.38	0.47	2.8	0.4
        'M39Ｘ39	0.94	4.68	0.54	3.1	0.4
        'M42Ｘ42	1.01	5.43	0.57	3.26	0.4


        'KameiChoujyoMei, NetaType2, NetaType3
        '　　　GyousyuType　 201が橋①、102が筋位
        'NO. ｸﾞﾚｰﾄﾞ GyousyuType　　KameiMei                 種類　外形W	M	F	K1	K2
        '91 特1種 227 桁 横継ぎ(E0105DH)  LVLBG II 45 X 90	1.75	1.87	1.95	1.40


        If NetaKikaku = "JAS規格材" Then

            '長期用
            'NetaHyo1(,)　長期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.24	1.33	1.39	1.01
            '通し柱45X60   	1.66	1.78	1.85	1.35
            '通し柱45X75   	2.08	2.23	2.32	1.69
            '通し柱45X90   	2.49	2.67	2.78	2.03
            '通し柱45X105	2.91	3.12	3.24	2.37
            '通し柱45X120	3.33	3.56	3.71	2.71

            NetaHyo1(0, 0) = "45 X 45" : NetaHyo1(1, 0) = "1.24" : NetaHyo1(2, 0) = "1.33" : NetaHyo1(3, 0) = "1.39" : NetaHyo1(4, 0) = "1.01"
            ' Proportionality holds here too: 1.24 × 60 / 45 = 1.653, stored as 1.66, and 45 X 90
            ' holds 2.49, within rounding of twice 1.24.
            NetaHyo1(0, 1) = "45 X 60" : NetaHyo1(1, 1) = "1.66" : NetaHyo1(2, 1) = "1.78" : NetaHyo1(3, 1) = "1.85" : NetaHyo1(4, 1) = "1.35"
            NetaHyo1(0, 2) = "45 X 75" : NetaHyo1(1, 2) = "2.08" : NetaHyo1(2, 2) = "2.23" : NetaHyo1(3, 2) = "2.32" : NetaHyo1(4, 2) = "1.69"
            NetaHyo1(0, 3) = "45 X 90" : NetaHyo1(1, 3) = "2.49" : NetaHyo1(2, 3) = "2.67" : NetaHyo1(3, 3) = "2.78" : NetaHyo1(4, 3) = "2.03"
            NetaHyo1(0, 4) = "45 X 105" : NetaHyo1(1, 4) = "2.91" : NetaHyo1(2, 4) = "3.12" : NetaHyo1(3, 4) = "3.24" : NetaHyo1(4, 4) = "2.37"
            NetaHyo1(0, 5) = "45 X 120" : NetaHyo1(1, 5) = "3.33" : NetaHyo1(2, 5) = "3.56" : NetaHyo1(3, 5) = "3.71" : NetaHyo1(4, 5) = "2.71"

            '短期用
            'NetaHyo2(,)　短期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.02	1.09	1.14	0.89
            '通し柱45X60   	1.36	1.46	1.52	1.19
            '通し柱45X75   	1.70	1.82	1.90	1.49
            '通し柱45X90   	2.05	2.19	2.28	1.79
            '通し柱45X105	2.39	2.55	2.66	2.09
            '通し柱45X120	2.73	2.92	3.04	2.39

            NetaHyo2(0, 0) = "45 X 45" : NetaHyo2(1, 0) = "1.02" : NetaHyo2(2, 0) = "1.09" : NetaHyo2(3, 0) = "1.14" : NetaHyo2(4, 0) = "0.89"
            ' Short-term column 4 rises by 0.30 for each step of 15 in the label's second
            ' dimension, from 0.89 at 45 X 45 to 2.39 at 45 X 120.
            NetaHyo2(0, 1) = "45 X 60" : NetaHyo2(1, 1) = "1.36" : NetaHyo2(2, 1) = "1.46" : NetaHyo2(3, 1) = "1.52" : NetaHyo2(4, 1) = "1.19"
            NetaHyo2(0, 2) = "45 X 75" : NetaHyo2(1, 2) = "1.70" : NetaHyo2(2, 2) = "1.82" : NetaHyo2(3, 2) = "1.90" : NetaHyo2(4, 2) = "1.49"
            NetaHyo2(0, 3) = "45 X 90" : NetaHyo2(1, 3) = "2.05" : NetaHyo2(2, 3) = "2.19" : NetaHyo2(3, 3) = "2.28" : NetaHyo2(4, 3) = "1.79"
            NetaHyo2(0, 4) = "45 X 105" : NetaHyo2(1, 4) = "2.39" : NetaHyo2(2, 4) = "2.55" : NetaHyo2(3, 4) = "2.66" : NetaHyo2(4, 4) = "2.09"
            NetaHyo2(0, 5) = "45 X 120" : NetaHyo2(1, 5) = "2.73" : NetaHyo2(2, 5) = "2.92" : NetaHyo2(3, 5) = "3.04" : NetaHyo2(4, 5) = "2.39"

        Else

            '長期用
            'NetaHyo1(,)　長期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	1.15	1.24	1.29	1.01
            '通し柱45X60   	1.53	1.65	1.72	1.35
            '通し柱45X75   	1.92	2.07	2.15	1.69
            '通し柱45X90   	2.30	2.48	2.58	2.03
            '通し柱45X105	2.69	2.89	3.02	2.37
            '通し柱45X120	3.07	3.31	3.45	2.71

            NetaHyo1(0, 0) = "45 X 45" : NetaHyo1(1, 0) = "1.15" : NetaHyo1(2, 0) = "1.24" : NetaHyo1(3, 0) = "1.29" : NetaHyo1(4, 0) = "1.01"
            ' As in NetaHyo91, column 4 matches the JAS branch (1.01 up to 2.71), so only columns
            ' 1 to 3 depend on NetaKikaku.
            NetaHyo1(0, 1) = "45 X 60" : NetaHyo1(1, 1) = "1.53" : NetaHyo1(2, 1) = "1.65" : NetaHyo1(3, 1) = "1.72" : NetaHyo1(4, 1) = "1.35"
            NetaHyo1(0, 2) = "45 X 75" : NetaHyo1(1, 2) = "1.92" : NetaHyo1(2, 2) = "2.07" : NetaHyo1(3, 2) = "2.15" : NetaHyo1(4, 2) = "1.69"
            NetaHyo1(0, 3) = "45 X 90" : NetaHyo1(1, 3) = "2.30" : NetaHyo1(2, 3) = "2.48" : NetaHyo1(3, 3) = "2.58" : NetaHyo1(4, 3) = "2.03"
            NetaHyo1(0, 4) = "45 X 105" : NetaHyo1(1, 4) = "2.69" : NetaHyo1(2, 4) = "2.89" : NetaHyo1(3, 4) = "3.02" : NetaHyo1(4, 4) = "2.37"
            NetaHyo1(0, 5) = "45 X 120" : NetaHyo1(1, 5) = "3.07" : NetaHyo1(2, 5) = "3.31" : NetaHyo1(3, 5) = "3.45" : NetaHyo1(4, 5) = "2.71"

            '短期用
            'NetaHyo2(,)　短期用
            '種類　外形W	M	F	K1	K2
            '通し柱45X45   	0.94	1.01	1.06	0.89
            '通し柱45X60   	1.26	1.35	1.41	1.19
            '通し柱45X75   	1.57	1.69	1.76	1.49
            '通し柱45X90   	1.89	2.03	2.12	1.79
            '通し柱45X105	2.20	2.37	2.47	2.09
            '通し柱45X120	2.52	2.71	2.83	2.39

            NetaHyo2(0, 0) = "45 X 45" : NetaHyo2(1, 0) = "0.94" : NetaHyo2(2, 0) = "1.01" : NetaHyo2(3, 0) = "1.06" : NetaHyo2(4, 0) = "0.89"
            ' This is the last write of the method, after which NetaHyo1 and NetaHyo2 each hold a
            ' complete six-row set from the same branch, never a mix of JAS and non-JAS values.
            NetaHyo2(0, 1) = "45 X 60" : NetaHyo2(1, 1) = "1.26" : NetaHyo2(2, 1) = "1.35" : NetaHyo2(3, 1) = "1.41" : NetaHyo2(4, 1) = "1.19"
            NetaHyo2(0, 2) = "45 X 75" : NetaHyo2(1, 2) = "1.57" : NetaHyo2(2, 2) = "1.69" : NetaHyo2(3, 2) = "1.76" : NetaHyo2(4, 2) = "1.49"
            NetaHyo2(0, 3) = "45 X 90" : NetaHyo2(1, 3) = "1.89" : NetaHyo2(2, 3) = "2.03" : NetaHyo2(3, 3) = "2.12" : NetaHyo2(4, 3) = "1.79"
            NetaHyo2(0, 4) = "45 X 105" : NetaHyo2(1, 4) = "2.20" : NetaHyo2(2, 4) = "2.37" : NetaHyo2(3, 4) = "2.47" : NetaHyo2(4, 4) = "2.09"
            NetaHyo2(0, 5) = "45 X 120" : NetaHyo2(1, 5) = "2.52" : NetaHyo2(2, 5) = "2.71" : NetaHyo2(3, 5) = "2.83" : NetaHyo2(4, 5) = "2.39"

        End If

    End Sub

End Class
