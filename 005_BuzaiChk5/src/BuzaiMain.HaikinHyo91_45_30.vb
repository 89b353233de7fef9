' Fills the form's two-dimensional string array HaikinHyo with one of seven fixed lookup tables,
' each held in its own private Sub and told apart only by the suffix of the Sub's name. Every Sub
' writes the same 72 cells: first index 0 to 8 for the column and second index 0 to 7 for the row.
' Whichever Sub ran last therefore wholly replaces the previous table, and no clearing step is
' needed between them. Nothing in these Subs reads the array or chooses a variant, so the caller
' must run the right one before reading HaikinHyo. The array must accept indexes up to (8, 7), or
' the first assignment throws IndexOutOfRangeException.
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the 91_45_30 table. Every cell is stored as a String, including the numeric ones, so a
    ''' reader has to parse columns 1, 2, 3, 5 and 7 itself. Columns 0, 4, 6 and 8 hold text that
    ''' will not parse as a number: a label ending in 以下 ("or less"), 補強筋なし ("no reinforcing bar")
    ''' or a bar label such as 1-D13.
    ''' </summary>
    Private Sub HaikinHyo91_45_30()

        ' Each line fills one row across all nine columns, using colon-separated statements.
        ' Column 0 carries the row's upper-bound label, and rows run from 1.0以下 at row 0 up to
        ' 5.6以下 at row 7. These eight labels are identical in all seven Subs, so a row index found
        ' in one table points to the same label in any other table.
        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.07" : HaikinHyo(3, 0) = "4.8" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.2" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "9.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.10" : HaikinHyo(3, 1) = "6.7" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "10.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "13.5" : HaikinHyo(8, 1) = "補強筋なし"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.12" : HaikinHyo(3, 2) = "7.7" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "11.6" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "15.4" : HaikinHyo(8, 2) = "補強筋なし"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.13" : HaikinHyo(3, 3) = "8.7" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "13.0" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "17.3" : HaikinHyo(8, 3) = "補強筋なし"
        ' Row 4 is where the first bar label appears in this table, and it appears only in column
        ' 8. Columns 4 and 6 still read 補強筋なし here.
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.21" : HaikinHyo(3, 4) = "13.5" : HaikinHyo(4, 4) = "補強筋なし" : HaikinHyo(5, 4) = "20.2" : HaikinHyo(6, 4) = "補強筋なし" : HaikinHyo(7, 4) = "27.0" : HaikinHyo(8, 4) = "1-D13"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.27" : HaikinHyo(3, 5) = "17.8" : HaikinHyo(4, 5) = "補強筋なし" : HaikinHyo(5, 5) = "26.7" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "35.6" : HaikinHyo(8, 5) = "1-D13"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.35" : HaikinHyo(3, 6) = "22.6" : HaikinHyo(4, 6) = "1-D13" : HaikinHyo(5, 6) = "34.0" : HaikinHyo(6, 6) = "1-D13" : HaikinHyo(7, 6) = "45.3" : HaikinHyo(8, 6) = "1-D16"
        ' Row 7 is the last row written; in this table it is the only row where all three text
        ' columns carry a bar label. Columns 1, 3, 5 and 7 of this Sub match HaikinHyo91_45_40
        ' cell for cell. The two tables differ only in column 2 and in some text cells.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.41" : HaikinHyo(3, 7) = "27.0" : HaikinHyo(4, 7) = "1-D13" : HaikinHyo(5, 7) = "40.5" : HaikinHyo(6, 7) = "1-D13" : HaikinHyo(7, 7) = "53.9" : HaikinHyo(8, 7) = "1-D16"

    End Sub

    ''' <summary>
    ''' Loads the 91_45_40 table. Its columns 0, 1, 3, 5 and 7 are the same as in HaikinHyo91_45_30,
    ''' while every column 2 value from row 0 onward is smaller or equal (for example 0.06 here
    ''' against 0.07 there).
    ''' </summary>
    Private Sub HaikinHyo91_45_40()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.06" : HaikinHyo(3, 0) = "4.8" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.2" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "9.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.09" : HaikinHyo(3, 1) = "6.7" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "10.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "13.5" : HaikinHyo(8, 1) = "補強筋なし"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.10" : HaikinHyo(3, 2) = "7.7" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "11.6" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "15.4" : HaikinHyo(8, 2) = "補強筋なし"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.12" : HaikinHyo(3, 3) = "8.7" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "13.0" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "17.3" : HaikinHyo(8, 3) = "補強筋なし"
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.18" : HaikinHyo(3, 4) = "13.5" : HaikinHyo(4, 4) = "補強筋なし" : HaikinHyo(5, 4) = "20.2" : HaikinHyo(6, 4) = "補強筋なし" : HaikinHyo(7, 4) = "27.0" : HaikinHyo(8, 4) = "1-D13"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.24" : HaikinHyo(3, 5) = "17.8" : HaikinHyo(4, 5) = "補強筋なし" : HaikinHyo(5, 5) = "26.7" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "35.6" : HaikinHyo(8, 5) = "1-D13"
        ' Row 6 is where this table departs from HaikinHyo91_45_30 in its text cells. Column 4
        ' stays 補強筋なし instead of 1-D13, and column 8 is 1-D13 instead of 1-D16.
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.30" : HaikinHyo(3, 6) = "22.6" : HaikinHyo(4, 6) = "補強筋なし" : HaikinHyo(5, 6) = "34.0" : HaikinHyo(6, 6) = "1-D13" : HaikinHyo(7, 6) = "45.3" : HaikinHyo(8, 6) = "1-D13"
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.36" : HaikinHyo(3, 7) = "27.0" : HaikinHyo(4, 7) = "1-D13" : HaikinHyo(5, 7) = "40.5" : HaikinHyo(6, 7) = "1-D13" : HaikinHyo(7, 7) = "53.9" : HaikinHyo(8, 7) = "1-D16"

    End Sub

    ''' <summary>
    ''' Loads the 100_12_30 table. Unlike the two 91 tables, column 3 repeats column 1 exactly in
    ''' every row (5.3 and 5.3 in row 0), and columns 5 and 7 are larger than in the 91 tables.
    ''' Columns 0, 1, 3, 5 and 7 are shared by all four 100 tables.
    ''' </summary>
    Private Sub HaikinHyo100_12_30()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.14" : HaikinHyo(3, 0) = "5.3" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.9" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "10.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.20" : HaikinHyo(3, 1) = "7.4" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "11.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "14.5" : HaikinHyo(8, 1) = "1-D13"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.23" : HaikinHyo(3, 2) = "8.5" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "12.7" : HaikinHyo(6, 2) = "1-D13" : HaikinHyo(7, 2) = "16.9" : HaikinHyo(8, 2) = "1-D13"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.26" : HaikinHyo(3, 3) = "9.5" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "14.3" : HaikinHyo(6, 3) = "1-D13" : HaikinHyo(7, 3) = "19.1" : HaikinHyo(8, 3) = "1-D13"
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.40" : HaikinHyo(3, 4) = "14.8" : HaikinHyo(4, 4) = "1-D13" : HaikinHyo(5, 4) = "22.2" : HaikinHyo(6, 4) = "1-D13" : HaikinHyo(7, 4) = "29.6" : HaikinHyo(8, 4) = "1-D19"
        ' Row 5 is the first place in any of these tables where the mark ※ replaces a bar label,
        ' in column 8. A reader that expects either 補強筋なし or a label of the form 1-Dnn must handle
        ' this third kind of value.
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.53" : HaikinHyo(3, 5) = "19.6" : HaikinHyo(4, 5) = "1-D13" : HaikinHyo(5, 5) = "29.4" : HaikinHyo(6, 5) = "1-D16" : HaikinHyo(7, 5) = "39.2" : HaikinHyo(8, 5) = "※"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.68" : HaikinHyo(3, 6) = "24.9" : HaikinHyo(4, 6) = "1-D16" : HaikinHyo(5, 6) = "37.3" : HaikinHyo(6, 6) = "1-D19" : HaikinHyo(7, 6) = "49.7" : HaikinHyo(8, 6) = "※"
        ' In row 7 columns 6 and 8 both hold ※, so only column 4 still gives a bar label. This Sub
        ' has the most ※ cells of all seven, four in total.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.81" : HaikinHyo(3, 7) = "29.6" : HaikinHyo(4, 7) = "1-D19" : HaikinHyo(5, 7) = "44.5" : HaikinHyo(6, 7) = "※" : HaikinHyo(7, 7) = "59.3" : HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Loads the 100_12_40 table. It shares every numeric column except column 2 with
    ''' HaikinHyo100_12_30, and its column 2 values are lower row for row (0.11 against 0.14 in row
    ''' 0). In the text columns, bars appear later or smaller; for instance row 5 column 8 is 1-D19
    ''' here where the _30 table has ※.
    ''' </summary>
    Private Sub HaikinHyo100_12_40()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.11" : HaikinHyo(3, 0) = "5.3" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.9" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "10.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.16" : HaikinHyo(3, 1) = "7.4" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "11.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "14.5" : HaikinHyo(8, 1) = "1-D13"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.18" : HaikinHyo(3, 2) = "8.5" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "12.7" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "16.9" : HaikinHyo(8, 2) = "1-D13"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.20" : HaikinHyo(3, 3) = "9.5" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "14.3" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "19.1" : HaikinHyo(8, 3) = "1-D13"
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.31" : HaikinHyo(3, 4) = "14.8" : HaikinHyo(4, 4) = "1-D13" : HaikinHyo(5, 4) = "22.2" : HaikinHyo(6, 4) = "1-D13" : HaikinHyo(7, 4) = "29.6" : HaikinHyo(8, 4) = "1-D16"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.41" : HaikinHyo(3, 5) = "19.6" : HaikinHyo(4, 5) = "1-D13" : HaikinHyo(5, 5) = "29.4" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "39.2" : HaikinHyo(8, 5) = "1-D19"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.53" : HaikinHyo(3, 6) = "24.9" : HaikinHyo(4, 6) = "1-D13" : HaikinHyo(5, 6) = "37.3" : HaikinHyo(6, 6) = "1-D16" : HaikinHyo(7, 6) = "49.7" : HaikinHyo(8, 6) = "※"
        ' ※ appears in column 8 of rows 6 and 7 only, so this table has two such cells against
        ' four in HaikinHyo100_12_30.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.63" : HaikinHyo(3, 7) = "29.6" : HaikinHyo(4, 7) = "1-D16" : HaikinHyo(5, 7) = "44.5" : HaikinHyo(6, 7) = "1-D19" : HaikinHyo(7, 7) = "59.3" : HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Loads the 100_24_30 table. Its column 2 values sit close to those of HaikinHyo100_12_40 but
    ''' are not the same (0.15 against 0.16 in row 1), so the two Subs are not interchangeable.
    ''' </summary>
    Private Sub HaikinHyo100_24_30()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.11" : HaikinHyo(3, 0) = "5.3" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.9" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "10.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.15" : HaikinHyo(3, 1) = "7.4" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "11.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "14.5" : HaikinHyo(8, 1) = "補強筋なし"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.17" : HaikinHyo(3, 2) = "8.5" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "12.7" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "16.9" : HaikinHyo(8, 2) = "1-D13"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.19" : HaikinHyo(3, 3) = "9.5" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "14.3" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "19.1" : HaikinHyo(8, 3) = "1-D13"
        ' In row 4 the first bar label appears in column 6 and column 8, while column 4 waits
        ' until row 5.
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.30" : HaikinHyo(3, 4) = "14.8" : HaikinHyo(4, 4) = "補強筋なし" : HaikinHyo(5, 4) = "22.2" : HaikinHyo(6, 4) = "1-D13" : HaikinHyo(7, 4) = "29.6" : HaikinHyo(8, 4) = "1-D13"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.40" : HaikinHyo(3, 5) = "19.6" : HaikinHyo(4, 5) = "1-D13" : HaikinHyo(5, 5) = "29.4" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "39.2" : HaikinHyo(8, 5) = "1-D16"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.50" : HaikinHyo(3, 6) = "24.9" : HaikinHyo(4, 6) = "1-D13" : HaikinHyo(5, 6) = "37.3" : HaikinHyo(6, 6) = "1-D16" : HaikinHyo(7, 6) = "49.7" : HaikinHyo(8, 6) = "1-D19"
        ' Row 7 column 8 holds the only ※ in this table; columns 4 and 6 remain 1-D13 and 1-D19.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.60" : HaikinHyo(3, 7) = "29.6" : HaikinHyo(4, 7) = "1-D13" : HaikinHyo(5, 7) = "44.5" : HaikinHyo(6, 7) = "1-D19" : HaikinHyo(7, 7) = "59.3" : HaikinHyo(8, 7) = "※"

    End Sub

    ''' <summary>
    ''' Loads the 100_24_40 table. It is the only 100 table of the 24 or 12 kind without any ※ cell,
    ''' so every text cell here is either 補強筋なし or a 1-D label.
    ''' </summary>
    Private Sub HaikinHyo100_24_40()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.09" : HaikinHyo(3, 0) = "5.3" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.9" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "10.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.12" : HaikinHyo(3, 1) = "7.4" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "11.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "14.5" : HaikinHyo(8, 1) = "補強筋なし"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.14" : HaikinHyo(3, 2) = "8.5" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "12.7" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "16.9" : HaikinHyo(8, 2) = "補強筋なし"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.16" : HaikinHyo(3, 3) = "9.5" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "14.3" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "19.1" : HaikinHyo(8, 3) = "1-D13"
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.25" : HaikinHyo(3, 4) = "14.8" : HaikinHyo(4, 4) = "補強筋なし" : HaikinHyo(5, 4) = "22.2" : HaikinHyo(6, 4) = "1-D13" : HaikinHyo(7, 4) = "29.6" : HaikinHyo(8, 4) = "1-D13"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.33" : HaikinHyo(3, 5) = "19.6" : HaikinHyo(4, 5) = "1-D13" : HaikinHyo(5, 5) = "29.4" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "39.2" : HaikinHyo(8, 5) = "1-D16"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.42" : HaikinHyo(3, 6) = "24.9" : HaikinHyo(4, 6) = "1-D13" : HaikinHyo(5, 6) = "37.3" : HaikinHyo(6, 6) = "1-D13" : HaikinHyo(7, 6) = "49.7" : HaikinHyo(8, 6) = "1-D19"
        ' In the last row column 8 is 1-D19, the largest label this table reaches. Column 4 holds
        ' 1-D13 from row 5 to the end.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.49" : HaikinHyo(3, 7) = "29.6" : HaikinHyo(4, 7) = "1-D13" : HaikinHyo(5, 7) = "44.5" : HaikinHyo(6, 7) = "1-D16" : HaikinHyo(7, 7) = "59.3" : HaikinHyo(8, 7) = "1-D19"

    End Sub

    ''' <summary>
    ''' Loads the 100_45_30 table. Its column 2 values match HaikinHyo91_45_30 exactly in all eight
    ''' rows (0.07 through 0.41). Columns 1, 3, 5 and 7, however, take the 100 values, with column 3
    ''' equal to column 1.
    ''' </summary>
    Private Sub HaikinHyo100_45_30()

        HaikinHyo(0, 0) = "1.0以下" : HaikinHyo(1, 0) = "5.3" : HaikinHyo(2, 0) = "0.07" : HaikinHyo(3, 0) = "5.3" : HaikinHyo(4, 0) = "補強筋なし" : HaikinHyo(5, 0) = "7.9" : HaikinHyo(6, 0) = "補強筋なし" : HaikinHyo(7, 0) = "10.6" : HaikinHyo(8, 0) = "補強筋なし"
        HaikinHyo(0, 1) = "1.4以下" : HaikinHyo(1, 1) = "7.4" : HaikinHyo(2, 1) = "0.10" : HaikinHyo(3, 1) = "7.4" : HaikinHyo(4, 1) = "補強筋なし" : HaikinHyo(5, 1) = "11.1" : HaikinHyo(6, 1) = "補強筋なし" : HaikinHyo(7, 1) = "14.5" : HaikinHyo(8, 1) = "補強筋なし"
        HaikinHyo(0, 2) = "1.6以下" : HaikinHyo(1, 2) = "8.5" : HaikinHyo(2, 2) = "0.12" : HaikinHyo(3, 2) = "8.5" : HaikinHyo(4, 2) = "補強筋なし" : HaikinHyo(5, 2) = "12.7" : HaikinHyo(6, 2) = "補強筋なし" : HaikinHyo(7, 2) = "16.9" : HaikinHyo(8, 2) = "補強筋なし"
        HaikinHyo(0, 3) = "1.8以下" : HaikinHyo(1, 3) = "9.5" : HaikinHyo(2, 3) = "0.13" : HaikinHyo(3, 3) = "9.5" : HaikinHyo(4, 3) = "補強筋なし" : HaikinHyo(5, 3) = "14.3" : HaikinHyo(6, 3) = "補強筋なし" : HaikinHyo(7, 3) = "19.1" : HaikinHyo(8, 3) = "補強筋なし"
        ' As in HaikinHyo91_45_30, row 4 is the first row with a bar label, and only in column 8.
        ' The position where bars start is the same in both tables, even though their numeric
        ' columns differ.
        HaikinHyo(0, 4) = "2.8以下" : HaikinHyo(1, 4) = "14.8" : HaikinHyo(2, 4) = "0.21" : HaikinHyo(3, 4) = "14.8" : HaikinHyo(4, 4) = "補強筋なし" : HaikinHyo(5, 4) = "22.2" : HaikinHyo(6, 4) = "補強筋なし" : HaikinHyo(7, 4) = "29.6" : HaikinHyo(8, 4) = "1-D13"
        HaikinHyo(0, 5) = "3.7以下" : HaikinHyo(1, 5) = "19.6" : HaikinHyo(2, 5) = "0.27" : HaikinHyo(3, 5) = "19.6" : HaikinHyo(4, 5) = "補強筋なし" : HaikinHyo(5, 5) = "29.4" : HaikinHyo(6, 5) = "1-D13" : HaikinHyo(7, 5) = "39.2" : HaikinHyo(8, 5) = "1-D13"
        HaikinHyo(0, 6) = "4.7以下" : HaikinHyo(1, 6) = "24.9" : HaikinHyo(2, 6) = "0.35" : HaikinHyo(3, 6) = "24.9" : HaikinHyo(4, 6) = "1-D13" : HaikinHyo(5, 6) = "37.3" : HaikinHyo(6, 6) = "1-D13" : HaikinHyo(7, 6) = "49.7" : HaikinHyo(8, 6) = "1-D16"
        ' Row 7 ends at 1-D19 in column 8, while the matching cell in HaikinHyo91_45_30 is 1-D16.
        HaikinHyo(0, 7) = "5.6以下" : HaikinHyo(1, 7) = "29.6" : HaikinHyo(2, 7) = "0.41" : HaikinHyo(3, 7) = "29.6" : HaikinHyo(4, 7) = "1-D13" : HaikinHyo(5, 7) = "44.5" : HaikinHyo(6, 7) = "1-D13" : HaikinHyo(7, 7) = "59.3" : HaikinHyo(8, 7) = "1-D19"

    End Sub

End Class
