' Fills four two-dimensional string tables on the form, DosasiHyo11, DosasiHyo12, DosasiHyo21 and
' DosasiHyo22, with fixed text values. It picks one of two value sets by whether TarukiKikaku
' equals "JAS規格材" exactly. Each table column holds one entry: index 0 is a decimal string, indices
' 1 and 2 are size strings in "widthXheight" form, and index 3 is a comma-grouped number.
' DosasiHyo1_91 and DosasiHyo1_100 write the same cells, as do DosasiHyo2_91 and DosasiHyo2_100,
' so whichever of a pair runs later decides the table contents. TarukiKikaku must be set before
' any of them is called, since each reads it once to pick a branch.
Option Strict Off
Option Explicit On
Partial Public Class BuzaiMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Overwrites all twelve cells of DosasiHyo11 and DosasiHyo12 for columns 0 to 2. Both arrays
	''' therefore need a first bound of at least 3 and a second bound of at least 2, or an
	''' assignment throws IndexOutOfRangeException. Nothing is cleared first, so any cells beyond
	''' those indices keep their earlier values.
	''' </summary>
	Private Sub DosasiHyo1_91()
        '91版
        If TarukiKikaku = "JAS規格材" Then
            'JAS
            DosasiHyo11(0, 0) = "1.820"
            ' Each of columns 0, 1 and 2 pairs one index 0 value with two size strings and an
            ' index 3 number. Index 0 uses a period as the decimal point while index 3 uses a
            ' comma to group thousands, so code converting them to numbers has to treat the two
            ' differently.
            DosasiHyo11(1, 0) = "105X105"
            DosasiHyo11(2, 0) = "105X120"
            DosasiHyo11(3, 0) = "3,486"
            DosasiHyo11(0, 1) = "2.730"
            DosasiHyo11(1, 1) = "105X135"
            DosasiHyo11(2, 1) = "105X180"
            DosasiHyo11(3, 1) = "5,228"
            DosasiHyo11(0, 2) = "3.640"
            DosasiHyo11(1, 2) = "105X180"
            DosasiHyo11(2, 2) = "105X240"
            DosasiHyo11(3, 2) = "6,971"

            ' DosasiHyo12 mirrors DosasiHyo11 cell for cell, with 120 in place of 105 as the first
            ' size figure. Its index 0 and index 3 strings are identical to those in DosasiHyo11.
            DosasiHyo12(0, 0) = "1.820"
            DosasiHyo12(1, 0) = "120X120"
            DosasiHyo12(2, 0) = "120X120"
            DosasiHyo12(3, 0) = "3,486"
            DosasiHyo12(0, 1) = "2.730"
            DosasiHyo12(1, 1) = "120X120"
            DosasiHyo12(2, 1) = "120X180"
            DosasiHyo12(3, 1) = "5,228"
            DosasiHyo12(0, 2) = "3.640"
            DosasiHyo12(1, 2) = "120X180"
            DosasiHyo12(2, 2) = "120X240"
            DosasiHyo12(3, 2) = "6,971"

        Else
            '並材
            DosasiHyo11(0, 0) = "1.820"
            ' Reached for any TarukiKikaku other than the exact JAS string, including an empty
            ' value. Only indices 1 and 2 change between branches. For column 1, the JAS branch
            ' stores "105X135" in index 1 while this branch stores "105X150", and index 0 "2.730"
            ' and index 3 "5,228" stay the same.
            DosasiHyo11(1, 0) = "105X105"
            DosasiHyo11(2, 0) = "105X120"
            DosasiHyo11(3, 0) = "3,486"
            DosasiHyo11(0, 1) = "2.730"
            DosasiHyo11(1, 1) = "105X150"
            DosasiHyo11(2, 1) = "105X180"
            DosasiHyo11(3, 1) = "5,228"
            DosasiHyo11(0, 2) = "3.640"
            DosasiHyo11(1, 2) = "105X210"
            DosasiHyo11(2, 2) = "105X240"
            DosasiHyo11(3, 2) = "6,971"

            DosasiHyo12(0, 0) = "1.820"
            DosasiHyo12(1, 0) = "120X120"
            DosasiHyo12(2, 0) = "120X120"
            DosasiHyo12(3, 0) = "3,486"
            DosasiHyo12(0, 1) = "2.730"
            DosasiHyo12(1, 1) = "120X135"
            DosasiHyo12(2, 1) = "120X180"
            DosasiHyo12(3, 1) = "5,228"
            DosasiHyo12(0, 2) = "3.640"
            DosasiHyo12(1, 2) = "120X180"
            DosasiHyo12(2, 2) = "120X240"
            DosasiHyo12(3, 2) = "6,971"

        End If

	End Sub
	
	''' <summary>
	''' Uses the same cells and branch rule as DosasiHyo1_91, with different values. Because it
	''' writes every cell DosasiHyo1_91 writes, calling either one afterwards fully replaces the
	''' other's contents in columns 0 to 2.
	''' </summary>
	Private Sub DosasiHyo1_100()
		'改正点を追加するには、
		'ここに改正年を追加する必要がある
		If TarukiKikaku = "JAS規格材" Then
			'JAS
			DosasiHyo11(0, 0) = "2.000"
			' Here index 0 runs "2.000", "3.000", "4.000" and index 3 runs "4,000", "6,000",
			' "8,000", so each index 3 reads as two thousand times its index 0 value. The
			' DosasiHyo1_91 figures do not follow that ratio, since 1.820 pairs with 3,486.
			DosasiHyo11(1, 0) = "105X105"
			DosasiHyo11(2, 0) = "105X135"
			DosasiHyo11(3, 0) = "4,000"
			DosasiHyo11(0, 1) = "3.000"
			DosasiHyo11(1, 1) = "105X150"
			DosasiHyo11(2, 1) = "105X210"
			DosasiHyo11(3, 1) = "6,000"
			DosasiHyo11(0, 2) = "4.000"
			DosasiHyo11(1, 2) = "105X210"
			DosasiHyo11(2, 2) = "105X270"
			DosasiHyo11(3, 2) = "8,000"
			
			DosasiHyo12(0, 0) = "2.000"
			DosasiHyo12(1, 0) = "120X120"
			DosasiHyo12(2, 0) = "120X135"
			DosasiHyo12(3, 0) = "4,000"
			DosasiHyo12(0, 1) = "3.000"
			DosasiHyo12(1, 1) = "120X135"
			DosasiHyo12(2, 1) = "120X210"
			DosasiHyo12(3, 1) = "6,000"
			DosasiHyo12(0, 2) = "4.000"
			DosasiHyo12(1, 2) = "120X180"
			DosasiHyo12(2, 2) = "120X270"
			DosasiHyo12(3, 2) = "8,000"
			
		Else 
			'並材
			DosasiHyo11(0, 0) = "2.000"
			DosasiHyo11(1, 0) = "105X120"
			DosasiHyo11(2, 0) = "105X135"
			DosasiHyo11(3, 0) = "4,000"
			DosasiHyo11(0, 1) = "3.000"
			DosasiHyo11(1, 1) = "105X180"
			DosasiHyo11(2, 1) = "105X210"
			DosasiHyo11(3, 1) = "6,000"
			DosasiHyo11(0, 2) = "4.000"
			DosasiHyo11(1, 2) = "105X240"
			DosasiHyo11(2, 2) = "105X270"
			DosasiHyo11(3, 2) = "8,000"
			
			DosasiHyo12(0, 0) = "2.000"
			DosasiHyo12(1, 0) = "120X120"
			DosasiHyo12(2, 0) = "120X135"
			DosasiHyo12(3, 0) = "4,000"
			DosasiHyo12(0, 1) = "3.000"
			DosasiHyo12(1, 1) = "120X150"
			DosasiHyo12(2, 1) = "120X210"
			DosasiHyo12(3, 1) = "6,000"
			DosasiHyo12(0, 2) = "4.000"
			DosasiHyo12(1, 2) = "120X210"
			DosasiHyo12(2, 2) = "120X270"
			DosasiHyo12(3, 2) = "8,000"
			
		End If
		
	End Sub
	
	''' <summary>
	''' Fills six columns, 0 to 5, of DosasiHyo21 and DosasiHyo22 in both branches, so both arrays
	''' need a second bound of at least 5. Index 0 values here carry letter tags after the number,
	''' such as "(a)" or "(c)(d)", which must be stripped before the text can be parsed as a number.
	''' </summary>
	Private Sub DosasiHyo2_91()
        '91版
        If TarukiKikaku = "JAS規格材" Then
            'JAS
            DosasiHyo21(0, 0) = "1.820(a)"
            DosasiHyo21(1, 0) = "105X150"
            DosasiHyo21(2, 0) = "105X150"
            DosasiHyo21(3, 0) = "5,260"
            DosasiHyo21(0, 1) = "2.730(b)"
            DosasiHyo21(1, 1) = "105X180"
            DosasiHyo21(2, 1) = "105X210"
            DosasiHyo21(3, 1) = "7,393"
            DosasiHyo21(0, 2) = "3.640(c)(d)"
            DosasiHyo21(1, 2) = "105X240"
            DosasiHyo21(2, 2) = "105X300"
            DosasiHyo21(3, 2) = "10,520"

            ' Columns 3 to 5 repeat the index 0 strings of columns 0 to 2 but hold larger index 3
            ' numbers, for example "6,255" in column 3 against "5,260" in column 0. A lookup by
            ' index 0 text alone therefore matches two columns, and the column range has to be
            ' chosen first.
            DosasiHyo21(0, 3) = "1.820(a)"
            DosasiHyo21(1, 3) = "105X180"
            DosasiHyo21(2, 3) = "105X180"
            DosasiHyo21(3, 3) = "6,255"
            DosasiHyo21(0, 4) = "2.730(b)"
            DosasiHyo21(1, 4) = "105X210"
            DosasiHyo21(2, 4) = "105X210"
            DosasiHyo21(3, 4) = "8,720"
            DosasiHyo21(0, 5) = "3.640(c)(d)"
            DosasiHyo21(1, 5) = "105X270"
            DosasiHyo21(2, 5) = "105X300"
            DosasiHyo21(3, 5) = "12,510"

            ' DosasiHyo22 uses the same six index 0 and index 3 strings as DosasiHyo21, so the two
            ' tables differ only in indices 1 and 2.
            DosasiHyo22(0, 0) = "1.820(a)"
            DosasiHyo22(1, 0) = "120X135"
            DosasiHyo22(2, 0) = "120X150"
            DosasiHyo22(3, 0) = "5,260"
            DosasiHyo22(0, 1) = "2.730(b)"
            DosasiHyo22(1, 1) = "120X180"
            DosasiHyo22(2, 1) = "120X210"
            DosasiHyo22(3, 1) = "7,393"
            DosasiHyo22(0, 2) = "3.640(c)(d)"
            DosasiHyo22(1, 2) = "120X210"
            DosasiHyo22(2, 2) = "120X270"
            DosasiHyo22(3, 2) = "10,520"

            DosasiHyo22(0, 3) = "1.820(a)"
            DosasiHyo22(1, 3) = "120X150"
            DosasiHyo22(2, 3) = "120X150"
            DosasiHyo22(3, 3) = "6,255"
            DosasiHyo22(0, 4) = "2.730(b)"
            DosasiHyo22(1, 4) = "120X180"
            DosasiHyo22(2, 4) = "120X210"
            DosasiHyo22(3, 4) = "8,720"
            DosasiHyo22(0, 5) = "3.640(c)(d)"
            DosasiHyo22(1, 5) = "120X240"
            DosasiHyo22(2, 5) = "120X300"
            DosasiHyo22(3, 5) = "12,510"

        Else
            '並材
            DosasiHyo21(0, 0) = "1.820(a)"
            ' Indices 0 and 3 match the JAS branch exactly. Index 1 can exceed index 2 in this
            ' set, as column 0 holds "105X180" then "105X150", so readers should not assume the
            ' two are ordered.
            DosasiHyo21(1, 0) = "105X180"
            DosasiHyo21(2, 0) = "105X150"
            DosasiHyo21(3, 0) = "5,260"
            DosasiHyo21(0, 1) = "2.730(b)"
            DosasiHyo21(1, 1) = "105X210"
            DosasiHyo21(2, 1) = "105X210"
            DosasiHyo21(3, 1) = "7,393"
            DosasiHyo21(0, 2) = "3.640(c)(d)"
            DosasiHyo21(1, 2) = "105X270"
            DosasiHyo21(2, 2) = "105X300"
            DosasiHyo21(3, 2) = "10,520"

            DosasiHyo21(0, 3) = "1.820(a)"
            DosasiHyo21(1, 3) = "105X180"
            DosasiHyo21(2, 3) = "105X180"
            DosasiHyo21(3, 3) = "6,255"
            DosasiHyo21(0, 4) = "2.730(b)"
            DosasiHyo21(1, 4) = "105X240"
            DosasiHyo21(2, 4) = "105X210"
            DosasiHyo21(3, 4) = "8,720"
            DosasiHyo21(0, 5) = "3.640(c)(d)"
            DosasiHyo21(1, 5) = "105X270"
            DosasiHyo21(2, 5) = "105X300"
            DosasiHyo21(3, 5) = "12,510"

            DosasiHyo22(0, 0) = "1.820(a)"
            DosasiHyo22(1, 0) = "120X150"
            DosasiHyo22(2, 0) = "120X150"
            DosasiHyo22(3, 0) = "5,260"
            DosasiHyo22(0, 1) = "2.730(b)"
            DosasiHyo22(1, 1) = "120X180"
            DosasiHyo22(2, 1) = "120X210"
            DosasiHyo22(3, 1) = "7,393"
            DosasiHyo22(0, 2) = "3.640(c)(d)"
            DosasiHyo22(1, 2) = "120X240"
            DosasiHyo22(2, 2) = "120X270"
            DosasiHyo22(3, 2) = "10,520"

            DosasiHyo22(0, 3) = "1.820(a)"
            DosasiHyo22(1, 3) = "120X180"
            DosasiHyo22(2, 3) = "120X150"
            DosasiHyo22(3, 3) = "6,255"
            DosasiHyo22(0, 4) = "2.730(b)"
            DosasiHyo22(1, 4) = "120X210"
            DosasiHyo22(2, 4) = "120X210"
            DosasiHyo22(3, 4) = "8,720"
            DosasiHyo22(0, 5) = "3.640(c)(d)"
            DosasiHyo22(1, 5) = "120X270"
            DosasiHyo22(2, 5) = "120X300"
            DosasiHyo22(3, 5) = "12,510"

        End If
    End Sub

	''' <summary>
	''' Writes the same 48 cells as DosasiHyo2_91 with larger values, so whichever of the two runs
	''' last determines DosasiHyo21 and DosasiHyo22 for columns 0 to 5.
	''' </summary>
	Private Sub DosasiHyo2_100()
        '改正点を追加するには、
        'ここに改正年を追加する必要がある
        If TarukiKikaku = "JAS規格材" Then
            'JAS
            DosasiHyo21(0, 0) = "2.000(a)"
            DosasiHyo21(1, 0) = "105X180"
            DosasiHyo21(2, 0) = "105X180"
            DosasiHyo21(3, 0) = "6,140"
            DosasiHyo21(0, 1) = "3.000(b)"
            DosasiHyo21(1, 1) = "105X210"
            DosasiHyo21(2, 1) = "105X240"
            DosasiHyo21(3, 1) = "8,611"
            DosasiHyo21(0, 2) = "4.000(c)(d)"
            DosasiHyo21(1, 2) = "105X270"
            DosasiHyo21(2, 2) = "105X330"
            DosasiHyo21(3, 2) = "12,280"

            ' The index 3 numbers in columns 3 to 5 exceed those in columns 0 to 2 by growing
            ' steps. Column 3 "7,340" is 1,200 over column 0 "6,140", column 4 "10,211" is 1,600
            ' over "8,611", and column 5 "14,680" is 2,400 over "12,280".
            DosasiHyo21(0, 3) = "2.000(a)"
            DosasiHyo21(1, 3) = "105X180"
            DosasiHyo21(2, 3) = "105X180"
            DosasiHyo21(3, 3) = "7,340"
            DosasiHyo21(0, 4) = "3.000(b)"
            DosasiHyo21(1, 4) = "105X240"
            DosasiHyo21(2, 4) = "105X240"
            DosasiHyo21(3, 4) = "10,211"
            DosasiHyo21(0, 5) = "4.000(c)(d)"
            DosasiHyo21(1, 5) = "105X300"
            DosasiHyo21(2, 5) = "105X330"
            DosasiHyo21(3, 5) = "14,680"

            DosasiHyo22(0, 0) = "2.000(a)"
            DosasiHyo22(1, 0) = "120X150"
            DosasiHyo22(2, 0) = "120X180"
            DosasiHyo22(3, 0) = "6,140"
            DosasiHyo22(0, 1) = "3.000(b)"
            DosasiHyo22(1, 1) = "120X210"
            DosasiHyo22(2, 1) = "120X240"
            DosasiHyo22(3, 1) = "8,611"
            DosasiHyo22(0, 2) = "4.000(c)(d)"
            DosasiHyo22(1, 2) = "120X240"
            DosasiHyo22(2, 2) = "120X330"
            DosasiHyo22(3, 2) = "12,280"

            DosasiHyo22(0, 3) = "2.000(a)"
            DosasiHyo22(1, 3) = "120X180"
            DosasiHyo22(2, 3) = "120X180"
            DosasiHyo22(3, 3) = "7,340"
            DosasiHyo22(0, 4) = "3.000(b)"
            DosasiHyo22(1, 4) = "120X210"
            DosasiHyo22(2, 4) = "120X240"
            DosasiHyo22(3, 4) = "10,211"
            DosasiHyo22(0, 5) = "4.000(c)(d)"
            DosasiHyo22(1, 5) = "120X270"
            DosasiHyo22(2, 5) = "120X330"
            DosasiHyo22(3, 5) = "14,680"

        Else
            '並材
            DosasiHyo21(0, 0) = "2.000(a)"
            ' As in the JAS branch, indices 0 and 3 are unchanged and only the size strings
            ' differ. For example, column 1 index 1 becomes "105X240" instead of "105X210".
            DosasiHyo21(1, 0) = "105X180"
            DosasiHyo21(2, 0) = "105X180"
            DosasiHyo21(3, 0) = "6,140"
            DosasiHyo21(0, 1) = "3.000(b)"
            DosasiHyo21(1, 1) = "105X240"
            DosasiHyo21(2, 1) = "105X240"
            DosasiHyo21(3, 1) = "8,611"
            DosasiHyo21(0, 2) = "4.000(c)(d)"
            DosasiHyo21(1, 2) = "105X300"
            DosasiHyo21(2, 2) = "105X330"
            DosasiHyo21(3, 2) = "12,280"

            DosasiHyo21(0, 3) = "2.000(a)"
            DosasiHyo21(1, 3) = "105X210"
            DosasiHyo21(2, 3) = "105X180"
            DosasiHyo21(3, 3) = "7,340"
            DosasiHyo21(0, 4) = "3.000(b)"
            DosasiHyo21(1, 4) = "105X240"
            DosasiHyo21(2, 4) = "105X240"
            DosasiHyo21(3, 4) = "10,211"
            DosasiHyo21(0, 5) = "4.000(c)(d)"
            DosasiHyo21(1, 5) = "105X330"
            DosasiHyo21(2, 5) = "105X330"
            DosasiHyo21(3, 5) = "14,680"

            DosasiHyo22(0, 0) = "2.000(a)"
            DosasiHyo22(1, 0) = "120X180"
            DosasiHyo22(2, 0) = "120X180"
            DosasiHyo22(3, 0) = "6,140"
            DosasiHyo22(0, 1) = "3.000(b)"
            DosasiHyo22(1, 1) = "120X210"
            DosasiHyo22(2, 1) = "120X240"
            DosasiHyo22(3, 1) = "8,611"
            DosasiHyo22(0, 2) = "4.000(c)(d)"
            DosasiHyo22(1, 2) = "120X270"
            DosasiHyo22(2, 2) = "120X330"
            DosasiHyo22(3, 2) = "12,280"

            ' Column 3 again stores a larger index 1 than index 2, "120X210" against "120X180",
            ' matching DosasiHyo21 column 3 in this branch.
            DosasiHyo22(0, 3) = "2.000(a)"
            DosasiHyo22(1, 3) = "120X210"
            DosasiHyo22(2, 3) = "120X180"
            DosasiHyo22(3, 3) = "7,340"
            DosasiHyo22(0, 4) = "3.000(b)"
            DosasiHyo22(1, 4) = "120X240"
            DosasiHyo22(2, 4) = "120X240"
            DosasiHyo22(3, 4) = "10,211"
            DosasiHyo22(0, 5) = "4.000(c)(d)"
            DosasiHyo22(1, 5) = "120X300"
            DosasiHyo22(2, 5) = "120X330"
            DosasiHyo22(3, 5) = "14,680"

        End If
    End Sub
	
End Class
