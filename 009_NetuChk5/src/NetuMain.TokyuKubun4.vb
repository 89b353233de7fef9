Partial Public Class NetuMain
    Inherits System.Windows.Forms.Form


#Region "断熱性能による行の決定（断熱等級による）"
    '--------------------------------------------------------
    '   断熱性能による行の決定（断熱等級４による）    【C3:I9】
    '                                2015.03.03          ｶｽﾀﾑ対応
    '--------------------------------------------------------
    Private Sub TokyuKubun4()


        '★ 入力データクリア
        DannetuT(0, 6) = ""
        ' Together with the row 0 assignment just above, these lines blank only column 6. The
        ' DannetuKoho = 2 branch never writes column 6, so a grid last filled for DannetuKoho = 1
        ' would otherwise keep its door figures there. Columns 0 to 5 are not cleared. If
        ' DannetuKoho is not 1 or 2, or Chiiki is outside 1 to 6, those columns keep whatever the
        ' previous call left, while column 6 becomes empty.
        DannetuT(1, 6) = ""
        DannetuT(2, 6) = ""
        DannetuT(3, 6) = ""
        DannetuT(4, 6) = ""
        DannetuT(5, 6) = ""
        DannetuT(6, 6) = ""


        ' DannetuT is addressed as (row, column). The column picks the building part named in each
        ' banner comment: 0 roof, 1 outer wall, 2 top-floor floor, 3 intermediate floor, 4
        ' earth-floor perimeter, 5 openings, and 6 door in this branch. Row 0 holds a one-decimal
        ' figure, and rows 1 to 6 hold whole numbers that never rise from row 1 to row 6.
        ' DannetuKoho picks the table and Chiiki the group within it. Every value is stored as
        ' text.
        If DannetuKoho = 1 Then

            '-----------------------  断熱等級４  1-2区  屋根  ----------------------------------------------------
            If Chiiki = 1 Then

                ' With DannetuKoho = 1 and Chiiki = 1, columns 0 to 6 are all written. In every
                ' filled column of this method, row 2 is exactly 50 times row 0 (6.6 gives 330
                ' here, 0.5 gives 25 elsewhere), and each whole-number row is a multiple of 5.
                DannetuT(0, 0) = "6.6"
                DannetuT(1, 0) = "345"
                DannetuT(2, 0) = "330"
                DannetuT(3, 0) = "300"
                DannetuT(4, 0) = "265"
                DannetuT(5, 0) = "225"
                DannetuT(6, 0) = "185"


                '-----------------------  断熱等級４  1-2区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "5.7"
                ' These outer-wall figures (5.7, then 300 down to 160) are the same series written
                ' as the roof column when DannetuKoho = 2 and Chiiki = 1.
                DannetuT(1, 1) = "300"
                DannetuT(2, 1) = "285"
                DannetuT(3, 1) = "260"
                DannetuT(4, 1) = "230"
                DannetuT(5, 1) = "195"
                DannetuT(6, 1) = "160"


                '-----------------------  断熱等級４  1-2区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "3.3"
                ' This top-floor column holds the same 3.3 series (175 down to 95) as column 4 of
                ' this branch. A change meant for both parts has to be made in both places.
                DannetuT(1, 2) = "175"
                DannetuT(2, 2) = "165"
                DannetuT(3, 2) = "150"
                DannetuT(4, 2) = "135"
                DannetuT(5, 2) = "115"
                DannetuT(6, 2) = "95"

                '-----------------------  断熱等級４  1-2区  中間階床等  ----------------------------------------------------
                DannetuT(0, 3) = "5.2"
                ' Chiiki = 2 reuses exactly this intermediate-floor series (5.2, then 275 down to
                ' 150). Chiiki 3 to 5 use the lower 3.3 series, and Chiiki = 6 writes "-".
                DannetuT(1, 3) = "275"
                DannetuT(2, 3) = "260"
                DannetuT(3, 3) = "235"
                DannetuT(4, 3) = "210"
                DannetuT(5, 3) = "180"
                DannetuT(6, 3) = "150"

                '-----------------------  断熱等級４  1-2区  土間床等の外周部 　100cm    ----------------------------------------------------
                DannetuT(0, 4) = "3.3"
                DannetuT(1, 4) = "175"
                DannetuT(2, 4) = "165"
                DannetuT(3, 4) = "150"
                DannetuT(4, 4) = "135"
                DannetuT(5, 4) = "115"
                DannetuT(6, 4) = "95"

                '-----------------------  断熱等級４  1-2区  開口部  ----------------------------------------------------
                DannetuT(0, 5) = "3.5"
                ' This openings series (3.5, then 185 down to 100) is used unchanged for Chiiki =
                ' 2. The same numbers also serve as column 4 when DannetuKoho = 2 with Chiiki 1 or
                ' 2.
                DannetuT(1, 5) = "185"
                DannetuT(2, 5) = "175"
                DannetuT(3, 5) = "160"
                DannetuT(4, 5) = "140"
                DannetuT(5, 5) = "120"
                DannetuT(6, 5) = "100"

                '-----------------------  断熱等級４  1-2区  ドア  ----------------------------------------------------
                DannetuT(0, 6) = "1.2"
                ' The door series sits in column 6 only in this DannetuKoho = 1 branch. The
                ' DannetuKoho = 2 tables put the same 1.2-to-35 series in column 5.
                DannetuT(1, 6) = "65"
                DannetuT(2, 6) = "60"
                DannetuT(3, 6) = "55"
                DannetuT(4, 6) = "50"
                DannetuT(5, 6) = "45"
                DannetuT(6, 6) = "35"


                '-----------------------  断熱等級４  3-7区  屋根  ----------------------------------------------------
            ElseIf Chiiki = 2 Then

                ' Chiiki = 2 also replaces all seven columns. Its columns 0 to 2 match those
                ' written for Chiiki 3 to 5 and for Chiiki = 6, so those branches differ only from
                ' column 3 onward.
                DannetuT(0, 0) = "4.6"
                DannetuT(1, 0) = "240"
                DannetuT(2, 0) = "230"
                DannetuT(3, 0) = "210"
                DannetuT(4, 0) = "185"
                DannetuT(5, 0) = "160"
                DannetuT(6, 0) = "130"

                '-----------------------  断熱等級４  3-7区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "4.0"
                DannetuT(1, 1) = "210"
                DannetuT(2, 1) = "200"
                DannetuT(3, 1) = "180"
                DannetuT(4, 1) = "160"
                DannetuT(5, 1) = "140"
                DannetuT(6, 1) = "115"

                '-----------------------  断熱等級４  3-7区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "2.2"
                DannetuT(1, 2) = "115"
                DannetuT(2, 2) = "110"
                DannetuT(3, 2) = "100"
                DannetuT(4, 2) = "90"
                DannetuT(5, 2) = "75"
                DannetuT(6, 2) = "65"

                '-----------------------  断熱等級４  3-7区  中間階床等  ----------------------------------------------------
                DannetuT(0, 3) = "5.2"
                ' Columns 3 to 6 for Chiiki = 2 are copies of the Chiiki = 1 values. Between these
                ' two branches, only columns 0 to 2 change.
                DannetuT(1, 3) = "275"
                DannetuT(2, 3) = "260"
                DannetuT(3, 3) = "235"
                DannetuT(4, 3) = "210"
                DannetuT(5, 3) = "180"
                DannetuT(6, 3) = "150"

                '-----------------------  断熱等級４  3-7区  土間床等の外周部 　100cm    ----------------------------------------------------
                DannetuT(0, 4) = "3.3"
                DannetuT(1, 4) = "175"
                DannetuT(2, 4) = "165"
                DannetuT(3, 4) = "150"
                DannetuT(4, 4) = "135"
                DannetuT(5, 4) = "115"
                DannetuT(6, 4) = "95"

                '-----------------------  断熱等級４  3-7区  開口部  ----------------------------------------------------
                DannetuT(0, 5) = "3.5"
                DannetuT(1, 5) = "185"
                DannetuT(2, 5) = "175"
                DannetuT(3, 5) = "160"
                DannetuT(4, 5) = "140"
                DannetuT(5, 5) = "120"
                DannetuT(6, 5) = "100"

                '-----------------------  断熱等級４  3-7区  ドア  ----------------------------------------------------
                DannetuT(0, 6) = "1.2"
                DannetuT(1, 6) = "65"
                DannetuT(2, 6) = "60"
                DannetuT(3, 6) = "55"
                DannetuT(4, 6) = "50"
                DannetuT(5, 6) = "45"
                DannetuT(6, 6) = "35"

                '-----------------------  断熱等級４  8区  屋根  ----------------------------------------------------
            ElseIf Chiiki = 3 Or Chiiki = 4 Or Chiiki = 5 Then

                ' The Or test lets Chiiki 3, 4 and 5 share one table. Or evaluates all three
                ' comparisons, which gives the same result as OrElse for these plain integer
                ' tests.
                DannetuT(0, 0) = "4.6"
                DannetuT(1, 0) = "240"
                DannetuT(2, 0) = "230"
                DannetuT(3, 0) = "210"
                DannetuT(4, 0) = "185"
                DannetuT(5, 0) = "160"
                DannetuT(6, 0) = "130"

                '-----------------------  断熱等級４  8区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "4.0"
                DannetuT(1, 1) = "210"
                DannetuT(2, 1) = "200"
                DannetuT(3, 1) = "180"
                DannetuT(4, 1) = "160"
                DannetuT(5, 1) = "140"
                DannetuT(6, 1) = "115"

                '-----------------------  断熱等級４  8区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "2.2"
                DannetuT(1, 2) = "115"
                DannetuT(2, 2) = "110"
                DannetuT(3, 2) = "100"
                DannetuT(4, 2) = "90"
                DannetuT(5, 2) = "75"
                DannetuT(6, 2) = "65"

                '-----------------------  断熱等級４  8区  中間階床等  ----------------------------------------------------
                DannetuT(0, 3) = "3.3"
                ' From here on, the Chiiki 3 to 5 table departs from Chiiki = 2: the intermediate
                ' floor drops to the 3.3 series, the earth-floor perimeter to 2.2, openings to 1.7
                ' and the door to 0.5.
                DannetuT(1, 3) = "175"
                DannetuT(2, 3) = "165"
                DannetuT(3, 3) = "150"
                DannetuT(4, 3) = "135"
                DannetuT(5, 3) = "115"
                DannetuT(6, 3) = "95"

                '-----------------------  断熱等級４  8区  土間床等の外周部 　100cm    ----------------------------------------------------
                DannetuT(0, 4) = "2.2"
                DannetuT(1, 4) = "115"
                DannetuT(2, 4) = "110"
                DannetuT(3, 4) = "100"
                DannetuT(4, 4) = "90"
                DannetuT(5, 4) = "75"
                DannetuT(6, 4) = "65"

                '-----------------------  断熱等級４  8区  開口部  ----------------------------------------------------
                DannetuT(0, 5) = "1.7"
                DannetuT(1, 5) = "90"
                DannetuT(2, 5) = "85"
                DannetuT(3, 5) = "80"
                DannetuT(4, 5) = "70"
                DannetuT(5, 5) = "60"
                DannetuT(6, 5) = "50"

                '-----------------------  断熱等級４  8区  ドア  ----------------------------------------------------
                DannetuT(0, 6) = "0.5"
                ' In this door series (0.5, then 30, 25, 25, 20, 20, 15), rows 1 to 6 repeat
                ' values instead of strictly falling. The row 2 rule still holds, since 0.5 times
                ' 50 is 25.
                DannetuT(1, 6) = "30"
                DannetuT(2, 6) = "25"
                DannetuT(3, 6) = "25"
                DannetuT(4, 6) = "20"
                DannetuT(5, 6) = "20"
                DannetuT(6, 6) = "15"

                '------------ 6区 ----------------

            ElseIf Chiiki = 6 Then


                ' For Chiiki = 6, columns 0 to 2 repeat the Chiiki 2 to 5 figures, and columns 3
                ' to 6 are all set to "-". That text differs from the "" used when clearing and
                ' does not parse as a number.
                DannetuT(0, 0) = "4.6"
                DannetuT(1, 0) = "240"
                DannetuT(2, 0) = "230"
                DannetuT(3, 0) = "210"
                DannetuT(4, 0) = "185"
                DannetuT(5, 0) = "160"
                DannetuT(6, 0) = "130"
                DannetuT(0, 1) = "4.0"
                DannetuT(1, 1) = "210"
                DannetuT(2, 1) = "200"
                DannetuT(3, 1) = "180"
                DannetuT(4, 1) = "160"
                DannetuT(5, 1) = "140"
                DannetuT(6, 1) = "115"
                DannetuT(0, 2) = "2.2"
                DannetuT(1, 2) = "115"
                DannetuT(2, 2) = "110"
                DannetuT(3, 2) = "100"
                DannetuT(4, 2) = "90"
                DannetuT(5, 2) = "75"
                DannetuT(6, 2) = "65"
                ' Each "-" row is written out cell by cell, so all seven rows of columns 3 to 6
                ' are overwritten here too.
                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
                DannetuT(0, 6) = "-"
                DannetuT(1, 6) = "-"
                DannetuT(2, 6) = "-"
                DannetuT(3, 6) = "-"
                DannetuT(4, 6) = "-"
                DannetuT(5, 6) = "-"
                DannetuT(6, 6) = "-"

            End If

            '＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋＋

        ElseIf DannetuKoho = 2 Then

            '-----------------------  断熱等級３  1-2区  屋根  ----------------------------------------------------
            If Chiiki = 1 Then

                ' For DannetuKoho = 2, only columns 0 to 5 are written, and column 3 is "-" for
                ' every Chiiki. The door series sits in column 5, and column 6 keeps the "" set at
                ' the top of the method.
                DannetuT(0, 0) = "5.7"
                DannetuT(1, 0) = "300"
                DannetuT(2, 0) = "285"
                DannetuT(3, 0) = "260"
                DannetuT(4, 0) = "230"
                DannetuT(5, 0) = "195"
                DannetuT(6, 0) = "160"

                '-----------------------  断熱等級３  1-2区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "2.9"
                ' This 2.9 outer-wall series belongs only to Chiiki = 1 in this table. Chiiki 2 to
                ' 6 use the 1.7 series instead.
                DannetuT(1, 1) = "155"
                DannetuT(2, 1) = "145"
                DannetuT(3, 1) = "135"
                DannetuT(4, 1) = "120"
                DannetuT(5, 1) = "100"
                DannetuT(6, 1) = "85"

                '-----------------------  断熱等級３  1-2区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "3.8"
                ' Chiiki = 2 shares this 3.8 top-floor series. Chiiki 3 to 5 use 2.5 instead, and
                ' Chiiki = 6 writes "-".
                DannetuT(1, 2) = "200"
                DannetuT(2, 2) = "190"
                DannetuT(3, 2) = "175"
                DannetuT(4, 2) = "155"
                DannetuT(5, 2) = "135"
                DannetuT(6, 2) = "110"

                '-----------------------  断熱等級３  1-2区  中間階床等  ----------------------------------------------------

                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"

                '-----------------------  断熱等級３  1-2区  土間床等の外周部 100cm  ---------------------------

                DannetuT(0, 4) = "3.5"
                DannetuT(1, 4) = "185"
                DannetuT(2, 4) = "175"
                DannetuT(3, 4) = "160"
                DannetuT(4, 4) = "140"
                DannetuT(5, 4) = "120"
                DannetuT(6, 4) = "100"

                '-----------------------  断熱等級３  1-2区  ドア  ----------------------------------------------------
                DannetuT(0, 5) = "1.2"
                DannetuT(1, 5) = "65"
                DannetuT(2, 5) = "60"
                DannetuT(3, 5) = "55"
                DannetuT(4, 5) = "50"
                DannetuT(5, 5) = "45"
                DannetuT(6, 5) = "35"


                '-----------------------  断熱等級３  3-7区  屋根  ----------------------------------------------------
            ElseIf Chiiki = 2 Then


                ' Under DannetuKoho = 2, this 4.0 roof series also serves Chiiki 3 to 6. Columns
                ' 2, 4 and 5 for Chiiki = 2 are copies of the Chiiki = 1 values, so only the roof
                ' and wall change.
                DannetuT(0, 0) = "4.0"
                DannetuT(1, 0) = "210"
                DannetuT(2, 0) = "200"
                DannetuT(3, 0) = "180"
                DannetuT(4, 0) = "160"
                DannetuT(5, 0) = "140"
                DannetuT(6, 0) = "115"


                '-----------------------  断熱等級３  3-7区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "1.7"
                DannetuT(1, 1) = "90"
                DannetuT(2, 1) = "85"
                DannetuT(3, 1) = "80"
                DannetuT(4, 1) = "70"
                DannetuT(5, 1) = "60"
                DannetuT(6, 1) = "50"


                '-----------------------  断熱等級３  3-7区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "3.8"
                DannetuT(1, 2) = "200"
                DannetuT(2, 2) = "190"
                DannetuT(3, 2) = "175"
                DannetuT(4, 2) = "155"
                DannetuT(5, 2) = "135"
                DannetuT(6, 2) = "110"


                '-----------------------  断熱等級３  3-7区  中間階床等  ----------------------------------------------------

                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"

                '-----------------------  断熱等級３  3-7区  土間床等の外周部 100cm  ----------------------------------------------------

                DannetuT(0, 4) = "3.5"
                DannetuT(1, 4) = "185"
                DannetuT(2, 4) = "175"
                DannetuT(3, 4) = "160"
                DannetuT(4, 4) = "140"
                DannetuT(5, 4) = "120"
                DannetuT(6, 4) = "100"


                '-----------------------  断熱等級３  3-7区  ドア  ----------------------------------------------------
                DannetuT(0, 5) = "1.2"
                DannetuT(1, 5) = "65"
                DannetuT(2, 5) = "60"
                DannetuT(3, 5) = "55"
                DannetuT(4, 5) = "50"
                DannetuT(5, 5) = "45"
                DannetuT(6, 5) = "35"

                '-----------------------  断熱等級３  8区  屋根  ----------------------------------------------------
            ElseIf Chiiki = 3 Or Chiiki = 4 Or Chiiki = 5 Then


                ' Chiiki 3 to 5 share the roof and wall with Chiiki = 2. They lower the top floor
                ' to 2.5, the earth-floor perimeter to 1.7 and the door column to 0.5.
                DannetuT(0, 0) = "4.0"
                DannetuT(1, 0) = "210"
                DannetuT(2, 0) = "200"
                DannetuT(3, 0) = "180"
                DannetuT(4, 0) = "160"
                DannetuT(5, 0) = "140"
                DannetuT(6, 0) = "115"


                '-----------------------  断熱等級３  8区  外壁  ----------------------------------------------------
                DannetuT(0, 1) = "1.7"
                DannetuT(1, 1) = "90"
                DannetuT(2, 1) = "85"
                DannetuT(3, 1) = "80"
                DannetuT(4, 1) = "70"
                DannetuT(5, 1) = "60"
                DannetuT(6, 1) = "50"


                '-----------------------  断熱等級３  8区  最上階床  ----------------------------------------------------
                DannetuT(0, 2) = "2.5"
                DannetuT(1, 2) = "130"
                DannetuT(2, 2) = "125"
                DannetuT(3, 2) = "115"
                DannetuT(4, 2) = "100"
                DannetuT(5, 2) = "85"
                DannetuT(6, 2) = "70"


                '-----------------------  断熱等級３  8区  中間階床等  ----------------------------------------------------

                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"

                '-----------------------  断熱等級３  8区  土間床等の外周部 100cm  ----------------------------------------------------

                DannetuT(0, 4) = "1.7"
                ' This earth-floor perimeter reuses the 1.7-to-50 series just written for the
                ' wall.
                DannetuT(1, 4) = "90"
                DannetuT(2, 4) = "85"
                DannetuT(3, 4) = "80"
                DannetuT(4, 4) = "70"
                DannetuT(5, 4) = "60"
                DannetuT(6, 4) = "50"
                '-----------------------  断熱等級３  8区  ドア  ----------------------------------------------------

                DannetuT(0, 5) = "0.5"
                DannetuT(1, 5) = "30"
                DannetuT(2, 5) = "25"
                DannetuT(3, 5) = "25"
                DannetuT(4, 5) = "20"
                DannetuT(5, 5) = "20"
                DannetuT(6, 5) = "15"


                '------------------- 断熱等級３  6区 ------------------

            ElseIf Chiiki = 6 Then


                ' Chiiki = 6 keeps only the roof and wall figures and sets columns 2 to 5 to "-".
                ' Column 6 stays empty from the clear at the top.
                DannetuT(0, 0) = "4.0"
                DannetuT(1, 0) = "210"
                DannetuT(2, 0) = "200"
                DannetuT(3, 0) = "180"
                DannetuT(4, 0) = "160"
                DannetuT(5, 0) = "140"
                DannetuT(6, 0) = "115"
                DannetuT(0, 1) = "1.7"
                DannetuT(1, 1) = "90"
                DannetuT(2, 1) = "85"
                DannetuT(3, 1) = "80"
                DannetuT(4, 1) = "70"
                DannetuT(5, 1) = "60"
                DannetuT(6, 1) = "50"
                DannetuT(0, 2) = "-"
                DannetuT(1, 2) = "-"
                DannetuT(2, 2) = "-"
                DannetuT(3, 2) = "-"
                DannetuT(4, 2) = "-"
                DannetuT(5, 2) = "-"
                DannetuT(6, 2) = "-"
                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"

            End If

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Opens sekeisya without blocking. The Show call returns at once, so the main form's controls
    ''' must already be off before it runs.
    ''' </summary>
    Private Sub Button設計者選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click

        ' Disabling the tool strip and tab control keeps those inputs unusable while sekeisya is
        ' open. This handler ends with both still disabled.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        sekeisya.Show()

    End Sub


    ''' <summary>
    ''' Reads a stored setting, Base64-decodes it and rebuilds abeKbPw into a short comparison
    ''' string. YukoKigenChk2 is set when the setting's last three characters match; otherwise the
    ''' trial-limit notice is shown. RG1REED to RG3REED must already hold the text decoded by
    ''' VsmTkb, because GetSetting uses them as they stand.
    ''' </summary>
    Private Sub PswKakunin()

        ' GetSetting reads the per-user Visual Basic program-settings area of the registry. It
        ' returns the default "" when the entry is absent, which is the case tested next.
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

        ' An empty setting skips all decoding. abeKbPw then keeps its encoded form, but the final
        ' test still fails because PASSWORD1 is "".
        If PASSWORD1 = "" Then
        Else
            '■BASE64で復号
            ' ※UTF8だが、.Net上ではUnicodeとして扱われる
            Dim bs As Byte() = Convert.FromBase64String(PASSWORD1)
            ' Convert.FromBase64String throws FormatException on text that is not valid Base64.
            ' Nothing here catches it, so a malformed setting raises out of this method.
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bs)
            ' abeKbPw is replaced in place, so it must hold its Base64 form on entry. After one
            ' pass it no longer does, and running this branch again would decode text that is
            ' already decoded.
            bs = Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(bs)

            Dim i As Integer
            Dim s As String
            ' s keeps the decoded text while abeKbPw is rebuilt from empty, two characters at a
            ' time.
            s = abeKbPw
            abeKbPw = ""

            ' １から始めないと文字化けの原因になる
            For i = 1 To Len(s) Step 2
                ' Mid$ is 1-based, so i takes the values 1, 3, 5 and so on, and each pass takes
                ' two characters. ChrW receives that two-character string, and implicit conversion
                ' to Integer turns it into a character code; for example, a chunk "65" becomes
                ' "A". An odd length leaves a final one-character chunk.
                abeKbPw = abeKbPw & ChrW(Mid$(s, i, 2))
            Next
        End If

        ' Strings.Right returns the whole string when it is shorter than three characters, so a
        ' short PASSWORD1 is compared whole. And evaluates both sides even when PASSWORD1 is
        ' empty.
        If PASSWORD1 <> "" And Strings.Right(PASSWORD1, 3) = abeKbPw Then
            ' Only this path assigns YukoKigenChk2. The other path leaves whatever value it
            ' already held.
            YukoKigenChk2 = True
        Else
            ' The notice lists the limits: data cannot be saved, and printing allows preview only,
            ' with no output to a printer.
            MessageBox.Show("体験版・一般壁量計算版の制限について" + vbCr + vbCr + _
                "１．DATAの保存は出来ません。" + vbCr + _
                "２．印刷は、プレビュー出来ますが、" + vbCr + _
                "　　プリンターに印刷は、出来ません。", "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Loads three Base64 literals and decodes each in place to UTF-8 text. The literals are
    ''' reassigned on every call, so repeated calls give the same result, unlike abeKbPw in
    ''' PswKakunin. This must run before PswKakunin so that GetSetting receives the decoded names.
    ''' </summary>
    Private Sub VsmTkb()

        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="


        ' One buffer serves all three decodings. Each GetString reads it before the next
        ' FromBase64String replaces it.
        Dim bs As Byte()
        ' ※UTF8だが、.Net上ではUnicodeとして扱われる
        bs = Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(bs)
        bs = Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(bs)
        bs = Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(bs)

    End Sub


End Class
