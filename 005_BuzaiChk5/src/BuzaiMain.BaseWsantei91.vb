' Looks up foundation figures from fixed tables held in nested conditionals. It reads form fields
' shared with the rest of the class rather than parameters. BaseWsantei91 picks a row by Chiiki,
' Sekisetu, Tokyu or TatemonoJuryo1, Kaisu, Chitairyoku and KisoKankaku, and writes TatemonoJuryo2
' and the width text NunokisoHaba. It then turns that width into one of four band labels in
' Hokyokin(0). Last, it uses Neire, KisoHeight, Chitairyoku and that band to fill Hokyokin(1) to
' Hokyokin(3). The inputs must be set before the call, and the band step must run before the bar
' step, which matches on Hokyokin(0).
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its results live in TatemonoJuryo2, NunokisoHaba and
    ''' Hokyokin, which must hold at least four items. Text values are compared exactly, so
    ''' KisoKankaku must carry its "m" and Kaisu must equal "平家建"; any other Kaisu takes the
    ''' two-storey rows. Chitairyoku is compared as a number with 30, 50 and 70 only.
    ''' </summary>
    Private Sub BaseWsantei91()
        'Wがりのサイズ
        If Chiiki = "一般地" Then
            If TatemonoJuryo1 = "重い建物" Then
                If Kaisu = "平家建" Then
                    ' TatemonoJuryo2 is stored as text and set before any Chitairyoku check, so it
                    ' is written even when no width row matches.
                    TatemonoJuryo2 = "3.63"
                    ' Only Chitairyoku 30 depends on spacing here. "4.55m" gives "35", and every
                    ' other KisoKankaku, including an unlisted one, falls to the Else and gives
                    ' "30 *".
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        If KisoKankaku = "4.55m" Then
                            NunokisoHaba = "35"
                        Else
                            ' The " *" suffix stays part of the text; the band step reads only the
                            ' first two characters, so "30 *" counts as 30.
                            NunokisoHaba = "30 *"
                        End If
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        NunokisoHaba = "24 *"
                    End If
                Else
                    '2階建
                    TatemonoJuryo2 = "6.87"
                    ' This ElseIf chain on spacing has no fallback, so a KisoKankaku other than
                    ' the three listed leaves NunokisoHaba untouched.
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "45 *"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "50"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "55"
                        End If
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        NunokisoHaba = "36 *"
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        NunokisoHaba = "24 *"
                    End If
                End If
            Else
                ' The rows that are not "重い建物" ignore KisoKankaku; the width depends only on Kaisu
                ' and Chitairyoku.
                If Kaisu = "平家建" Then
                    TatemonoJuryo2 = "2.85"
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        NunokisoHaba = "30 *"
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        NunokisoHaba = "24 *"
                    End If
                Else
                    TatemonoJuryo2 = "5.60"
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        NunokisoHaba = "45 *"
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        NunokisoHaba = "36 *"
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        NunokisoHaba = "24 *"
                    End If
                End If
            End If
        ElseIf Sekisetu = "1m" Then
            ' Tokyu is tested first. The ElseIf on Kaisu below belongs to the case that is not
            ' "等級１", so those rows (7.53 and 10.86) are separate from the "等級１" rows (7.03 and
            ' 10.36).
            If Tokyu = "等級１" Then
                If Kaisu = "平家建" Then
                    TatemonoJuryo2 = "7.03"
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "45"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "50"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "55"
                        End If
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "25"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "30"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "35"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "18 *"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "20"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "25"
                        End If
                    End If
                Else
                    '2階建
                    TatemonoJuryo2 = "10.36"
                    ' Here only "2.73m" has a width; the wider spacings give "-", which the band
                    ' step later puts in the lowest band.
                    If Chitairyoku = 30 Then
                        'Chitairyoku = 30
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "75"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "-"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "-"
                        End If
                    ElseIf Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "40"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "45"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "50"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "30"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "30"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "35"
                        End If
                    End If
                End If
            ElseIf Kaisu = "平家建" Then
                TatemonoJuryo2 = "7.53"
                If Chitairyoku = 30 Then
                    'Chitairyoku = 30
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "50"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "55"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "60"
                    End If
                ElseIf Chitairyoku = 50 Then
                    'Chitairyoku = 50
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "30"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "30"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "35"
                    End If
                ElseIf Chitairyoku = 70 Then
                    'Chitairyoku = 70
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "18 *"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "20"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "25"
                    End If
                End If
            Else
                '2階建
                TatemonoJuryo2 = "10.86"
                If Chitairyoku = 30 Then
                    'Chitairyoku = 30
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "80"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "-"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "-"
                    End If
                ElseIf Chitairyoku = 50 Then
                    'Chitairyoku = 50
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "40"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "45"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "55"
                    End If
                ElseIf Chitairyoku = 70 Then
                    'Chitairyoku = 70
                    If KisoKankaku = "2.73m" Then
                        NunokisoHaba = "30"
                    ElseIf KisoKankaku = "3.64m" Then
                        NunokisoHaba = "30"
                    ElseIf KisoKankaku = "4.55m" Then
                        NunokisoHaba = "35"
                    End If
                End If
            End If
        Else
            'Sekisetu = "1.5"
            ' The deeper-snow tables have no case for bearing capacity 30, so with 30 the width
            ' stays "-", the table's mark for no width.
            NunokisoHaba = "-"
            ' Because of the reset just above, a KisoKankaku outside the three listed spacings
            ' also ends with "-" in this block. This differs from the tables above, which keep the
            ' earlier value.
            If Tokyu = "等級１" Then
                If Kaisu = "平家建" Then
                    TatemonoJuryo2 = "9.15"
                    If Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "40"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "25"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "25"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "30"
                        End If
                    End If
                Else
                    '2階建
                    TatemonoJuryo2 = "12.48"
                    ' For two storeys under deeper snow, bearing capacity must be 50 or 70; any
                    ' other value keeps the "-" width set above.
                    If Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "50"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "55"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "60"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "40"
                        End If
                    End If
                End If
            Else
                ' These rows give the same or larger widths than the "等級１" rows for the same case.
                ' For example, two storeys, Chitairyoku 50 and "4.55m" give "65" here against
                ' "60".
                If Kaisu = "平家建" Then
                    TatemonoJuryo2 = "10.07"
                    If Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "40"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "45"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "25"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "30"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "30"
                        End If
                    End If
                Else
                    '2階建
                    TatemonoJuryo2 = "13.40"
                    If Chitairyoku = 50 Then
                        'Chitairyoku = 50
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "50"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "55"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "65"
                        End If
                    ElseIf Chitairyoku = 70 Then
                        'Chitairyoku = 70
                        If KisoKankaku = "2.73m" Then
                            NunokisoHaba = "35"
                        ElseIf KisoKankaku = "3.64m" Then
                            NunokisoHaba = "40"
                        ElseIf KisoKankaku = "4.55m" Then
                            NunokisoHaba = "45"
                        End If
                    End If
                End If
            End If
        End If

        '-----------
        '補強配筋
        If NunokisoHaba = "-" Then
            ' "-" is tested first and sent to the lowest band, so a row with no width still gets a
            ' band and a bar lookup below.
            Hokyokin(0) = "30以下"
        ElseIf Val(Strings.Left(NunokisoHaba, 2)) <= 30 Then
            Hokyokin(0) = "30以下"
        ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 30 And Val(Strings.Left(NunokisoHaba, 2)) <= 45 Then
            Hokyokin(0) = "30を越え45以下"
        ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 45 And Val(Strings.Left(NunokisoHaba, 2)) <= 60 Then
            Hokyokin(0) = "45を越え60以下"
        ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 60 And Val(Strings.Left(NunokisoHaba, 2)) <= 80 Then
            ' Among the table widths, only "65", "75" and "80" reach this top band.
            Hokyokin(0) = "60を越え80以下"
        End If

        '継ぎ手と布基礎のかぶり厚
        If Neire = "24" Then
            'Neire = "24"
            If KisoHeight = "30" Then
                'KisoHeight= "30"
                If Chitairyoku = 30 Then
                    'Chitairyoku= 30
                    If Hokyokin(0) = "30以下" Then
                        ' For Neire "24" the bars depend on KisoHeight "30" or any other value,
                        ' then Chitairyoku, then the band. Each matched row writes all three of
                        ' Hokyokin(1) to Hokyokin(3), so no earlier bar sizes survive it.
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "補強筋なし"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "45を越え60以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "60を越え80以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    End If
                ElseIf Chitairyoku = 50 Then
                    'Chitairyoku = 50
                    If Hokyokin(0) = "30以下" Then
                        ' There is no "60を越え80以下" row for Chitairyoku 50 here. A width of "65"
                        ' (deeper snow, not "等級１", two storeys, "4.55m") lands in that band and
                        ' finds no row, so Hokyokin(1) to Hokyokin(3) keep their earlier values.
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    ElseIf Hokyokin(0) = "45を越え60以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D19"
                    End If
                ElseIf Chitairyoku = 70 Then
                    'Chitairyoku = 70
                    If Hokyokin(0) = "30以下" Then
                        ' Chitairyoku 70 covers only the two lowest bands. The largest Chitairyoku
                        ' 70 width in the tables is "45", so its widths never pass the "30を越え45以下"
                        ' band.
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        ' This is the only row that puts a bar in Hokyokin(1): Neire "24",
                        ' KisoHeight "30", Chitairyoku 70, and a width over 30 up to 45.
                        Hokyokin(1) = "1-D13"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D19"
                    End If
                End If
            Else
                'KisoHeight= "40"
                If Chitairyoku = 30 Then
                    'Chitairyoku= 30
                    If Hokyokin(0) = "30以下" Then
                        ' This Else takes any KisoHeight other than "30". Some rows are lighter
                        ' than under "30": for Chitairyoku 50 in the lowest band, only Hokyokin(3)
                        ' gets "1-D13".
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "補強筋なし"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "45を越え60以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "60を越え80以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    End If
                ElseIf Chitairyoku = 50 Then
                    'Chitairyoku = 50
                    If Hokyokin(0) = "30以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "補強筋なし"
                        Hokyokin(3) = "1-D13"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    ElseIf Hokyokin(0) = "45を越え60以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    End If
                ElseIf Chitairyoku = 70 Then
                    'Chitairyoku = 70
                    If Hokyokin(0) = "30以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    ElseIf Hokyokin(0) = "30を越え45以下" Then
                        Hokyokin(1) = "補強筋なし"
                        Hokyokin(2) = "1-D13"
                        Hokyokin(3) = "1-D16"
                    End If
                End If
            End If
        ElseIf KisoHeight = "30" Then
            'Neire = "34"
            If Chitairyoku = 30 Then
                'Chitairyoku= 30
                Hokyokin(0) = "80以下"
                ' This branch runs when Neire is not "24" but KisoHeight is "30". At Chitairyoku
                ' 30 the band is ignored: Hokyokin(0) is overwritten with "80以下" just above, so
                ' every width from "-" up to "80" gets the same bars.
                Hokyokin(1) = "補強筋なし"
                Hokyokin(2) = "補強筋なし"
                Hokyokin(3) = "1-D13"
            ElseIf Chitairyoku = 50 Then
                'Chitairyoku = 50
                If Hokyokin(0) = "30以下" Then
                    ' The two lowest bands are merged for Chitairyoku 50: both are relabelled
                    ' "45以下" and get identical bars. The rewrite happens inside a matched ElseIf
                    ' branch, so the new label is not tested again.
                    Hokyokin(0) = "45以下"
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "30を越え45以下" Then
                    Hokyokin(0) = "45以下"
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "45を越え60以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D16"
                ElseIf Hokyokin(0) = "60を越え80以下" Then
                    ' A width of "65" lands here and keeps its band label, unlike the two lower
                    ' bands.
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D19"
                End If
            ElseIf Chitairyoku = 70 Then
                'Chitairyoku = 70
                If Hokyokin(0) = "30以下" Then
                    ' Chitairyoku 70 keeps the band labels. Its "30を越え45以下" row gives "1-D19" in
                    ' Hokyokin(3), while the same case in the block below gives "1-D16".
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "30を越え45以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D19"
                ElseIf Hokyokin(0) = "45を越え60以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D19"
                End If
            End If
        Else
            '該当無し	
            If Chitairyoku = 30 Then
                ' Every other Neire and KisoHeight combination comes here. This block repeats the
                ' rows of the KisoHeight "30" block, including the "80以下" and "45以下" relabelling,
                ' and differs only at Chitairyoku 70 with the "30を越え45以下" band.
                Hokyokin(0) = "80以下"
                Hokyokin(1) = "補強筋なし"
                Hokyokin(2) = "補強筋なし"
                Hokyokin(3) = "1-D13"
            ElseIf Chitairyoku = 50 Then
                If Hokyokin(0) = "30以下" Then
                    ' For example, a width of "35" or "24 *" ends as "45以下", with a single "1-D13"
                    ' in Hokyokin(3).
                    Hokyokin(0) = "45以下"
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "30を越え45以下" Then
                    Hokyokin(0) = "45以下"
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "45を越え60以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D16"
                ElseIf Hokyokin(0) = "60を越え80以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D19"
                End If
            ElseIf Chitairyoku = 70 Then
                ' If Chitairyoku is not 30, 50 or 70, nothing in this block runs. Hokyokin(1) to
                ' Hokyokin(3) keep their earlier values, while Hokyokin(0) still holds the band
                ' from the width step.
                If Hokyokin(0) = "30以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "補強筋なし"
                    Hokyokin(3) = "1-D13"
                ElseIf Hokyokin(0) = "30を越え45以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D16"
                ElseIf Hokyokin(0) = "45を越え60以下" Then
                    Hokyokin(1) = "補強筋なし"
                    Hokyokin(2) = "1-D13"
                    Hokyokin(3) = "1-D19"
                End If
            End If
        End If
    End Sub


End Class
