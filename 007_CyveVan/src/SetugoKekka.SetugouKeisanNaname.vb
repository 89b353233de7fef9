Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class SetugoKekka
	Inherits System.Windows.Forms.Form
	
	
	'-------------------------------------------------------------------------------
    'NameSetugouNaname
	'-------------------------------------------------------------------------------
	Private Sub SetugouKeisanNaname()
        ' Reads CadData, row NTori of NanameSinData, SinData, SakuzuGosa, Miman900Chk, DFRenkabe,
        ' LineCount and SinCount without changing any of them. Apart from whatever RenkabeChk
        ' does, it writes the four extent pairs, the items of ListBox3, KenkokuSetugoCount, rows
        ' of KenkokuSetugo1 and KenkokuSetugo2, SumSyahen and RenkabeDATAChk. LCnt is first an
        ' index 0 to 1 into the pairs and later a CadData row from 1 to LineCount. BCnt walks
        ' either the keys or the SinData rows, and ListCnt walks the keys in the second pass.
        Dim LCnt, BCnt, ListCnt As Integer
        ' All four pairs start at 0. Only one of the passes below fills the X pairs or the Y
        ' pairs, and an attribute with no point on the line keeps 0 and 0.
        For LCnt = 0 To 1
            ' The pairs are not declared in this method, so the values found on this call remain
            ' in them after it returns. Index 0 ends as the smallest coordinate and index 1 as the
            ' largest, once at least one point of that attribute is found.
            XWidth1(LCnt) = 0
            YWidth1(LCnt) = 0
            XWidth2(LCnt) = 0
            YWidth2(LCnt) = 0
        Next

        ' n flags the first attribute 1 point and i the first attribute 2 point, so the first hit
        ' can set both ends of a pair.
        Dim i, n As Object
        ' Keta holds the reference line's slope as an Object, so with Option Strict Off the
        ' arithmetic on it is resolved at run time. Every on-line test below multiplies a
        ' coordinate's offset from the line's start by it.
        Dim Keta As Object
        ' ChkCount is 0 while no stored key lies within SakuzuGosa of the point under test, and 1
        ' once any does. It is reset before each point's scan, so the result for one point never
        ' carries over to the next.
        Dim ChkCount As Integer


        ' The list holds one key per distinct point found on this call. Its count and order define
        ' the rows written below.
        ListBox3.Items.Clear()

        ' Both flags are set to 0 at the start of each call. Without them the first hit would be
        ' compared with the zeros written above, so attribute 1 points at X 500, 1200 and 2000
        ' would leave the minimum at 0 instead of 500.
        i = 0
        n = 0

        ' Mode 3 steps along X. When the mode is neither 3 nor 4, nothing is collected, the count
        ' is 0 and no row is written.
        If NanameSinData(NTori, 0) = 3 Then     '始点Ｘ固定斜め
            ' Slope of the reference line as dY per dX. For example, (0,0) to (1000,500) gives
            ' 0.5.
            Keta = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' When LineCount is 0 the loop does not run, the list stays empty and
            ' KenkokuSetugoCount becomes 0. Otherwise each CadData row can add at most two keys,
            ' one for its start and one for its end, and only rows of type 4, 41 or 6 can add any.
            For LCnt = 1 To LineCount
                ' Types 4, 41 and 6 are tested at their start point. The X range assumes column 1
                ' is not greater than column 3; otherwise only points within the tolerance band
                ' can pass.
                If (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41 Or CadData(LCnt, 0) = 6) And CadData(LCnt, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(LCnt, 1) <= NanameSinData(NTori, 3) + SakuzuGosa Then
                    ' The point is on the line when its Y lies within SakuzuGosa of the line's Y
                    ' at the same X. With the slope of 0.5 above, X = 400 expects Y = 200, so Y
                    ' must lie in 200 ± SakuzuGosa.
                    If CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa Then
                        ChkCount = 0
                        ' On the first point of a call the list is empty, this loop body never
                        ' runs, and the point always becomes the first key. The scan does not stop
                        ' at the first matching key. It only leaves the flag at 1, so every key is
                        ' visited each time.
                        For BCnt = 0 To ListBox3.Items.Count - 1
                            ' Keys decode back to a coordinate. A new point within SakuzuGosa of
                            ' any stored key counts as the same point. This keeps one row per
                            ' point even when wall ends differ slightly.
                            If (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 >= CadData(LCnt, 1) - SakuzuGosa And (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 <= CadData(LCnt, 1) + SakuzuGosa Then
                                ' With SakuzuGosa of 5 and a key at 910, a point at 914 sets the
                                ' flag and adds nothing. A later point at 918 is more than 5 from
                                ' 910 and becomes its own key, although it is within 5 of 914,
                                ' because only the first point of a cluster is stored.
                                ChkCount = 1
                            End If
                        Next
                        ' The key is added before the attribute test. A point on a wall whose
                        ' attribute is neither 1 nor 2 still takes a list row, and that row stays
                        ' empty in both KenkokuSetugo1 and KenkokuSetugo2.
                        If ChkCount = 0 Then
                            ' The key keeps one decimal place and stays positive for X above
                            ' -50000. For example, X = -250.5 is stored as 497495, and (497495 -
                            ' 500000) / 10 gives -250.5 back.
                            ListBox3.Items.Add(CadData(LCnt, 1) * 10 + 500000)
                        End If
                        ' XWidth1 holds the smallest and largest X of attribute 1 points on the
                        ' line, and XWidth2 does the same for attribute 2. n and i mark the first
                        ' hit, so that hit sets both ends. A point is counted here even when its
                        ' key was already in the list.
                        If CadData(LCnt, 8) = 1 Then
                            ' For attribute 1 points met in the order X = 1200, 300, 900, the pair
                            ' goes to (1200, 1200), then to (300, 1200), and 900 changes nothing.
                            ' A point visited twice, once as an end and once as a start, leaves
                            ' the pair as the first visit set it.
                            If n = 0 Then
                                XWidth1(0) = CadData(LCnt, 1)
                                ' Both ends take the same X, so the strict comparisons that follow
                                ' start from a real point on the line.
                                XWidth1(1) = CadData(LCnt, 1)
                                n = 1
                            Else
                                ' The tests are strict, so a point equal to the current minimum or
                                ' maximum leaves the pair as it is.
                                If XWidth1(0) > CadData(LCnt, 1) Then
                                    XWidth1(0) = CadData(LCnt, 1)
                                End If
                                If XWidth1(1) < CadData(LCnt, 1) Then
                                    XWidth1(1) = CadData(LCnt, 1)
                                End If
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            ' i tracks attribute 2 separately, so attribute 1 and attribute 2
                            ' points never widen each other's extent. Attribute 2 points at X 1820
                            ' and then 455 leave XWidth2 at (455, 1820).
                            If i = 0 Then
                                XWidth2(0) = CadData(LCnt, 1)
                                XWidth2(1) = CadData(LCnt, 1)
                                i = 1
                            Else
                                If XWidth2(0) > CadData(LCnt, 1) Then
                                    XWidth2(0) = CadData(LCnt, 1)
                                End If
                                If XWidth2(1) < CadData(LCnt, 1) Then
                                    XWidth2(1) = CadData(LCnt, 1)
                                End If
                            End If
                        End If
                    End If
                End If
                ' Only types 4 and 41 are tested at their end point, so a type 6 entry adds at
                ' most its start.
                If (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And CadData(LCnt, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(LCnt, 3) <= NanameSinData(NTori, 3) + SakuzuGosa Then
                    ' The end point must pass the same two tests as the start: its X within the
                    ' line's X range widened by SakuzuGosa, and its Y within SakuzuGosa of the
                    ' line at that X. A wall can therefore add its start, its end, both or
                    ' neither, and a wall that touches the line only at its end adds only that
                    ' end.
                    If CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa Then
                        ' Adjacent walls share keys. Wall A from X 0 to 910, followed in CadData
                        ' by wall B from 910 to 1820, both on the line, gives keys 0 and 910 from
                        ' A. B's start then matches 910, so only 1820 is added, for three keys in
                        ' all.
                        ChkCount = 0
                        ' The scan includes a key this wall's start may have just added. With
                        ' SakuzuGosa of 5, a wall from X 910 to 913 therefore adds a single key,
                        ' because its end merges into its start's key.
                        For BCnt = 0 To ListBox3.Items.Count - 1
                            If (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 >= CadData(LCnt, 3) - SakuzuGosa And (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 <= CadData(LCnt, 3) + SakuzuGosa Then
                                ChkCount = 1
                            End If
                        Next
                        ' An end point within SakuzuGosa of an earlier start reuses that start's
                        ' key, exactly as for starts.
                        If ChkCount = 0 Then
                            ListBox3.Items.Add(CadData(LCnt, 3) * 10 + 500000)
                        End If
                        ' The end updates the same pair as the start. One attribute 1 wall lying
                        ' on the line from X 300 to X 1500 leaves XWidth1 at (300, 1500).
                        If CadData(LCnt, 8) = 1 Then
                            If n = 0 Then
                                XWidth1(0) = CadData(LCnt, 3)
                                XWidth1(1) = CadData(LCnt, 3)
                                n = 1
                            Else
                                If XWidth1(0) > CadData(LCnt, 3) Then
                                    XWidth1(0) = CadData(LCnt, 3)
                                End If
                                If XWidth1(1) < CadData(LCnt, 3) Then
                                    XWidth1(1) = CadData(LCnt, 3)
                                End If
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            If i = 0 Then
                                ' An attribute 2 end met before any attribute 2 start sets both
                                ' ends of XWidth2, just as a first start would.
                                XWidth2(0) = CadData(LCnt, 3)
                                XWidth2(1) = CadData(LCnt, 3)
                                i = 1
                            Else
                                If XWidth2(0) > CadData(LCnt, 3) Then
                                    XWidth2(0) = CadData(LCnt, 3)
                                End If
                                If XWidth2(1) < CadData(LCnt, 3) Then
                                    XWidth2(1) = CadData(LCnt, 3)
                                End If
                            End If
                        End If
                    End If
                End If
            Next LCnt
		ElseIf NanameSinData(NTori, 0) = 4 Then     '始点Ｘ固定斜め
			' Mode 4 steps along Y. Keta is dX per dY, the inverse of mode 3. For example, (0,0)
			' to (500,1000) gives 0.5.
			Keta = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
			
			' Every CadData row is tested again from row 1 in the same order as in mode 3, and a
			' row may pass on its start, its end, both or neither.
			For LCnt = 1 To LineCount
				' Same tests as mode 3 with X and Y swapped. The Y range assumes column 2 is not
				' greater than column 4.
				If (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41 Or CadData(LCnt, 0) = 6) And CadData(LCnt, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(LCnt, 2) <= NanameSinData(NTori, 4) + SakuzuGosa Then
                    ' The point's X must lie within SakuzuGosa of the line's X at that Y.
                    If CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa Then
                        ' For the line (0,0)-(500,1000), a point at Y = 600 expects X = (600 - 0)
                        ' * 0.5 + 0 = 300. It reached here because its X lies in 300 ± SakuzuGosa
                        ' and its Y lies between 0 and 1000, widened by SakuzuGosa.
                        ChkCount = 0
                        For BCnt = 0 To ListBox3.Items.Count - 1
                            ' Keys here are Y values, encoded the same way as the X keys in mode
                            ' 3.
                            If (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 >= CadData(LCnt, 2) - SakuzuGosa And (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 <= CadData(LCnt, 2) + SakuzuGosa Then
                                ChkCount = 1
                            End If
                        Next
                        If ChkCount = 0 Then
                            ' Y = 1365 is stored as 1365 * 10 + 500000 = 513650, and decoding
                            ' gives (513650 - 500000) / 10 = 1365.
                            ListBox3.Items.Add(CadData(LCnt, 2) * 10 + 500000)
                        End If
                        ' In this mode the YWidth pairs get the extent, and the XWidth pairs stay
                        ' 0.
                        If CadData(LCnt, 8) = 1 Then
                            If n = 0 Then
                                YWidth1(0) = CadData(LCnt, 2)
                                YWidth1(1) = CadData(LCnt, 2)
                                n = 1
                            Else
                                If YWidth1(0) > CadData(LCnt, 2) Then
                                    YWidth1(0) = CadData(LCnt, 2)
                                End If
                                If YWidth1(1) < CadData(LCnt, 2) Then
                                    YWidth1(1) = CadData(LCnt, 2)
                                End If
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            ' With attribute 2 points at Y 2730 and then 910, YWidth2 ends as
                            ' (910, 2730). Attribute 1 points met in between do not change it.
                            If i = 0 Then
                                YWidth2(0) = CadData(LCnt, 2)
                                YWidth2(1) = CadData(LCnt, 2)
                                i = 1
                            Else
                                If YWidth2(0) > CadData(LCnt, 2) Then
                                    YWidth2(0) = CadData(LCnt, 2)
                                End If
                                If YWidth2(1) < CadData(LCnt, 2) Then
                                    YWidth2(1) = CadData(LCnt, 2)
                                End If
                            End If
                        End If
                    End If
                End If
                ' End points of types 4 and 41 only, as in mode 3.
                If (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And CadData(LCnt, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(LCnt, 4) <= NanameSinData(NTori, 4) + SakuzuGosa Then
                    ' The end is tested by its Y range first and then by its X against the line at
                    ' that Y, mirroring the start test above. A type 4 or 41 wall touching the
                    ' line only at its end therefore still adds one key.
                    If CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa Then
                        ' The flag is reset again here, so a match found for this wall's start
                        ' does not decide whether its end becomes a key.
                        ChkCount = 0
                        ' A wall whose Y span is within SakuzuGosa, such as Y 910 to 913 with
                        ' SakuzuGosa of 5, adds only one key, because its end merges into the key
                        ' its start created.
                        For BCnt = 0 To ListBox3.Items.Count - 1
                            If (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 >= CadData(LCnt, 4) - SakuzuGosa And (Val(ListBox3.Items(BCnt).ToString) - 500000) / 10 <= CadData(LCnt, 4) + SakuzuGosa Then
                                ChkCount = 1
                            End If
                        Next
                        ' A wall whose end meets the next wall's start adds one key for the two,
                        ' as with X in mode 3.
                        If ChkCount = 0 Then
                            ListBox3.Items.Add(CadData(LCnt, 4) * 10 + 500000)
                        End If
                        ' The extent counts every passing end point, whether or not it created a
                        ' new key. With a key at 910 and a merged point at 914, the maximum can
                        ' therefore be 914.
                        If CadData(LCnt, 8) = 1 Then
                            If n = 0 Then
                                YWidth1(0) = CadData(LCnt, 4)
                                YWidth1(1) = CadData(LCnt, 4)
                                n = 1
                            Else
                                If YWidth1(0) > CadData(LCnt, 4) Then
                                    YWidth1(0) = CadData(LCnt, 4)
                                End If
                                If YWidth1(1) < CadData(LCnt, 4) Then
                                    YWidth1(1) = CadData(LCnt, 4)
                                End If
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            ' An attribute 2 end seen before any attribute 2 start still sets both
                            ' ends of YWidth2.
                            If i = 0 Then
                                YWidth2(0) = CadData(LCnt, 4)
                                YWidth2(1) = CadData(LCnt, 4)
                                i = 1
                            Else
                                If YWidth2(0) > CadData(LCnt, 4) Then
                                    YWidth2(0) = CadData(LCnt, 4)
                                End If
                                If YWidth2(1) < CadData(LCnt, 4) Then
                                    YWidth2(1) = CadData(LCnt, 4)
                                End If
                            End If
                        End If
                    End If
                End If
            Next LCnt
        End If

        ' Number of distinct points on the line, which is also the number of rows filled below.
        KenkokuSetugoCount = ListBox3.Items.Count
        ' Unlike the first pass, the tests below do not check the line's range again. A wall end
        ' matches a row when it lies on the line and within SakuzuGosa of the decoded key. With
        ' SakuzuGosa of 5 and keys 910 and 918, a wall starting at 914 therefore matches both rows
        ' and writes into each.
        If NanameSinData(NTori, 0) = 3 Then
            ' Same slope as in the first pass, so the on-line tests below agree with how the keys
            ' were found.
            Keta = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' Rows are numbered from 1, so list entry ListCnt becomes row ListCnt + 1.
            ' KenkokuSetugo1 and KenkokuSetugo2 share that row number for the same point.
            For ListCnt = 0 To ListBox3.Items.Count - 1
                ' Every wall is tested against every key. If several walls match the same key on
                ' the same side, the last one in CadData order overwrites the earlier ones.
                For LCnt = 1 To LineCount
                    ' The ElseIf chain below gives each wall at most one branch per key, taking
                    ' the first that fits. A type 4 wall with both ends on the line takes the
                    ' start branch when its start is on the key, and the end branch when only its
                    ' end is. Type 41 walls, and type 4 walls with only one end on the line, fall
                    ' to the one-end branch. Type 6 entries use the last branch.
                    If CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41 Or CadData(LCnt, 0) = 6 Then       '線分_
                        ' Attribute 1 goes to KenkokuSetugo1 and attribute 2 to KenkokuSetugo2.
                        ' Walls with any other attribute write nothing.
                        If CadData(LCnt, 8) = 1 Then
                            ' A wall lying on the line, with its start on this point, fills
                            ' columns 2 and 3. The next branch puts a wall whose end is on this
                            ' point into columns 4 and 5. A point where one wall ends and the next
                            ' begins can therefore carry both sides in one row.
                            If CadData(LCnt, 0) = 4 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' When several grid lines fall within tolerance, the last one
                                ' wins. When none match, columns 0 and 20 keep their earlier
                                ' values, because this method never clears KenkokuSetugo rows.
                                For BCnt = 1 To SinCount
                                    ' In mode 3, only grid lines of kind 1 are looked up, matched
                                    ' on their column 1 against the key X.
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        ' With SakuzuGosa of 5 and key X 1820, kind 1 grid lines
                                        ' at X 1820 and 1823 both match, and the one later in
                                        ' SinData supplies columns 0 and 20. The lookup depends
                                        ' only on the key, so every wall matched to this row
                                        ' writes the same two values.
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Column 1 comes from the key, not from this wall. It is the X of
                                ' the first point that created the key, even if this wall's end is
                                ' off by up to SakuzuGosa.
                                KenkokuSetugo1(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                ' Column 16 takes this wall's own start Y, not the line's Y at the
                                ' key, so it can lie off the exact line by up to SakuzuGosa.
                                KenkokuSetugo1(ListCnt + 1, 16) = CadData(LCnt, 2)                                          'Ｙ始点
                                ' The length is measured over the whole wall, from start to end,
                                ' not only the part on the line. SumSyahen is not declared in this
                                ' method, so after the call it keeps the last length computed.
                                If Miman900Chk = False Then
                                    ' Length is truncated with Fix before the compare.
                                    ' (0,0)-(600,600) gives 848.5, truncated to 848, so the wall
                                    ' is short. (0,0)-(636,636) gives 899.4, truncated to 899, so
                                    ' it is counted.
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    ' When Miman900Chk is True, this rule is off and every wall on
                                    ' the line gets its width and opening.
                                    If SumSyahen < 899 Then
                                        ' With Miman900Chk False, a wall from (0,0) to (600,600)
                                        ' has length 848 after truncation, so it reaches this
                                        ' test. With DFRenkabe True, its width and opening are
                                        ' written only when RenkabeChk leaves Renkabe True.
                                        If DFRenkabe = True Then
                                            ' The seven slots 0 to 6 take CadData columns 0, 1, 2,
                                            ' 3, 4, 8 and 12 in that order.
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            ' RenkabeDATAChk must be fully filled before this
                                            ' call, because Renkabe is read right after it.
                                            RenkabeChk()                                '聯壁チェック
                                            ' When Renkabe is True, the short wall falls through
                                            ' and gets its width and opening exactly like a wall
                                            ' of 899 or more.
                                            If Renkabe = False Then GoTo No2Setug
                                        Else
                                            ' With DFRenkabe off, no short wall can be counted, so
                                            ' every short wall skips its width and opening.
                                            GoTo No2Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    ' A value above 5 in column 13 takes priority. Anything of 5
                                    ' or less, including text that Val reads as 0, falls back to
                                    ' column 9.
                                    KenkokuSetugo1(ListCnt + 1, 2) = CadData(LCnt, 13)
                                Else
                                    ' This is the fallback to column 9. For example, column 13 = 3
                                    ' with column 9 = 910 stores 910. The other branch stores the
                                    ' raw column 13 entry, not the Val result, so 1820 stays 1820.
                                    KenkokuSetugo1(ListCnt + 1, 2) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    ' When column 10 holds 30, column 11 is added to it. For
                                    ' example, 30 and 15 give 45.
                                    KenkokuSetugo1(ListCnt + 1, 3) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    ' Any value other than 30 in column 10 is copied as it is, and
                                    ' column 11 is ignored. For example, column 10 = 20 with
                                    ' column 11 = 15 stores 20.
                                    KenkokuSetugo1(ListCnt + 1, 3) = CadData(LCnt, 10)
                                End If
' The GoTo jumps here for a short wall that is not a linked wall. Columns 2 and 3 are then left as
' they were, but the point is still marked as present.
No2Setug:
                                ' This mark is set for every matching wall, whether or not width
                                ' and opening were written.
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 4 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 3) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 3) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This branch is reached only when the start test above failed:
                                ' the wall lies on the line, its start is not within SakuzuGosa of
                                ' this key, but its end is. For key 910 and a wall from X 0 to
                                ' 910, the start fails and this branch fills the end-side columns.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' The start branch and the end branch both write the same decoded
                                ' key into column 1, so where one wall ends and another begins,
                                ' their order does not matter here. Column 16 ends with whichever
                                ' matching wall comes later in CadData.
                                KenkokuSetugo1(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                ' Y is taken from the wall end that sits on the point.
                                KenkokuSetugo1(ListCnt + 1, 16) = CadData(LCnt, 4)                                          'Ｙ終点
                                If Miman900Chk = False Then
                                    ' Because the length is that of the whole wall, a wall of
                                    ' length 848 is short on its end row just as on its start row.
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No0Setug
                                        Else
                                            GoTo No0Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    ' Same width rule as on the start side, written to the
                                    ' end-side column 4.
                                    KenkokuSetugo1(ListCnt + 1, 4) = CadData(LCnt, 13)
                                Else
                                    KenkokuSetugo1(ListCnt + 1, 4) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    ' Same opening rule as on the start side, written to the
                                    ' end-side column 5.
                                    KenkokuSetugo1(ListCnt + 1, 5) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo1(ListCnt + 1, 5) = CadData(LCnt, 10)
                                End If
No0Setug:
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And ((CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 3) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 3) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' The grid lookup is the same as in the first two branches, so a
                                ' one-end wall also gives its row grid columns 0 and 20.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                KenkokuSetugo1(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                ' The branch matched on one end. The Y is taken from whichever end
                                ' matched this key.
                                If CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' For a type 41 wall with both ends on the line and within
                                    ' SakuzuGosa of the key, this test passes first, so the start
                                    ' Y is taken.
                                    KenkokuSetugo1(ListCnt + 1, 16) = CadData(LCnt, 2)                                      'Ｙ始点
                                Else
                                    KenkokuSetugo1(ListCnt + 1, 16) = CadData(LCnt, 4)                                      'Ｙ終点
                                End If
                                ' Columns 2 to 5 and the short-wall rule are not applied in this
                                ' branch, so a row reached only through it keeps columns 2 to 5
                                ' from earlier writes.
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 6 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' A type 6 entry reaches this branch only when its start is on the
                                ' line and within SakuzuGosa of the key. Its end coordinates are
                                ' not read, and no width, opening or short-wall rule applies.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Type 6 rows use the decoded key for column 1 and their own start
                                ' Y for column 16, as the start branch does.
                                KenkokuSetugo1(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                KenkokuSetugo1(ListCnt + 1, 16) = CadData(LCnt, 2)                                          'Ｙ始点
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            ' Attribute 2 mirror of the attribute 1 branches above, writing into
                            ' KenkokuSetugo2 with the same columns and the same short-wall rule.
                            If CadData(LCnt, 0) = 4 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' The lookup fills KenkokuSetugo2 from the same grid line that
                                ' KenkokuSetugo1 uses for this key. When walls of both attributes
                                ' meet at one point, the two arrays therefore hold the same
                                ' columns 0 and 20 in the same row.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Row ListCnt + 1 of KenkokuSetugo2 belongs to the same key as
                                ' that row of KenkokuSetugo1. A point used by only one attribute
                                ' leaves the other array's row untouched.
                                KenkokuSetugo2(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                KenkokuSetugo2(ListCnt + 1, 16) = CadData(LCnt, 2)                                          'Ｙ始点
                                ' A wall from (0,0) to (700,700) has length 989.9, truncated to
                                ' 989, so it is not short, and its width and opening are written
                                ' without calling RenkabeChk.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            ' The same seven values go to RenkabeChk for attribute
                                            ' 2 walls, and slot 5 is always 2 in this branch.
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No3Setug
                                        Else
                                            GoTo No3Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    ' This is the same width rule as for KenkokuSetugo1: column 13
                                    ' = 6 stores 6, and column 13 = 5 falls back to column 9.
                                    KenkokuSetugo2(ListCnt + 1, 2) = CadData(LCnt, 13)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 2) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    ' Column 10 = 30 with column 11 = 60 stores 90. With column 11
                                    ' = 0 it stores 30, the same as the plain copy.
                                    KenkokuSetugo2(ListCnt + 1, 3) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 3) = CadData(LCnt, 10)
                                End If
No3Setug:
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 4 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 3) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 3) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This attribute 2 end-side branch is reached only when the wall's
                                ' start is not on the key but its end is. It fills columns 4 and 5
                                ' of KenkokuSetugo2.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' The end-side branch stores the decoded key X and then the wall's
                                ' end Y, mirroring the attribute 1 end branch.
                                KenkokuSetugo2(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                KenkokuSetugo2(ListCnt + 1, 16) = CadData(LCnt, 4)                                          'Ｙ終点
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No1Setug
                                        Else
                                            GoTo No1Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    KenkokuSetugo2(ListCnt + 1, 4) = CadData(LCnt, 13)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 4) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    KenkokuSetugo2(ListCnt + 1, 5) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 5) = CadData(LCnt, 10)
                                End If
No1Setug:
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And ((CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(LCnt, 4) >= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 4) <= ((CadData(LCnt, 3) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 3) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 3) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' Type 41 walls and type 4 walls with a single end on the line
                                ' land in this attribute 2 branch. Only the grid columns, columns
                                ' 1 and 16 and the mark are written.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                KenkokuSetugo2(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                ' The Y is taken from the end that matched this key.
                                If CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(ListCnt + 1, 16) = CadData(LCnt, 2)                                      'Ｙ始点
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 16) = CadData(LCnt, 4)                                      'Ｙ終点
                                End If
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 6 And (CadData(LCnt, 2) >= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(LCnt, 2) <= ((CadData(LCnt, 1) - NanameSinData(NTori, 1)) * Keta + NanameSinData(NTori, 2)) + SakuzuGosa) And CadData(LCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This attribute 2 branch for type 6 entries matches on the start
                                ' only, with the same tests and columns as the attribute 1 type 6
                                ' branch.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 1 And (SinData(BCnt, 1) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 1) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                KenkokuSetugo2(ListCnt + 1, 1) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10               'Ｘ始点
                                KenkokuSetugo2(ListCnt + 1, 16) = CadData(LCnt, 2)                                          'Ｙ始点
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next LCnt
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Recomputed the same way as in the first mode 4 pass, so the on-line tests match.
            Keta = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' When the list is empty, the outer loop does not run and no row of either array is
            ' written. Keys here are Y values, so each wall point is matched by its Y against the
            ' key and by its X against the line at that Y.
            For ListCnt = 0 To ListBox3.Items.Count - 1
                For LCnt = 1 To LineCount
                    If CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41 Or CadData(LCnt, 0) = 6 Then       '線分_
                        If CadData(LCnt, 8) = 1 Then
                            If CadData(LCnt, 0) = 4 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' The first mode 4 branch needs both ends of a type 4 wall on the
                                ' line, each end's X within SakuzuGosa of the line at that end's
                                ' Y, and the start Y within SakuzuGosa of the key Y.
                                For BCnt = 1 To SinCount
                                    ' In mode 4, grid lines of kind 2 are matched on their column
                                    ' 2 against the key Y.
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' The roles are reversed from mode 3. Column 1 comes from the
                                ' wall, and column 16 comes from the key.
                                KenkokuSetugo1(ListCnt + 1, 1) = CadData(LCnt, 1)                                            'Ｘ始点
                                ' The key Y is the Y of the first point that created the key, so
                                ' column 16 can differ from this wall's start Y by up to
                                ' SakuzuGosa, while column 1 holds the wall's exact start X.
                                KenkokuSetugo1(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                ' A wall from (0,0) to (300,600) has length 670.8, truncated to
                                ' 670. With Miman900Chk False it is short, and it gets its width
                                ' and opening only with DFRenkabe on and Renkabe True.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No12Setug
                                        Else
                                            GoTo No12Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    KenkokuSetugo1(ListCnt + 1, 2) = CadData(LCnt, 13)
                                Else
                                    ' This is the column 9 fallback, as in mode 3: column 13 = 0
                                    ' with column 9 = 455 stores 455.
                                    KenkokuSetugo1(ListCnt + 1, 2) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    KenkokuSetugo1(ListCnt + 1, 3) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo1(ListCnt + 1, 3) = CadData(LCnt, 10)
                                End If
No12Setug:
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 4 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 4) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 4) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' In this mode 4 end-side branch, the wall lies on the line, its
                                ' start Y is not within SakuzuGosa of the key, and its end Y is.
                                ' For key Y 910 and a wall from Y 0 to Y 910, this branch fills
                                ' columns 4 and 5.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' End X of the wall, since its end is on the point.
                                KenkokuSetugo1(ListCnt + 1, 1) = CadData(LCnt, 3)                                            'Ｘ終点
                                ' Column 16 is the key Y, not this wall's end Y, so the two can
                                ' differ by up to SakuzuGosa.
                                KenkokuSetugo1(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ終点
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            ' Slot 5 is always 1 here, since this branch handles
                                            ' attribute 1 only.
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No14Setug
                                        Else
                                            GoTo No14Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    KenkokuSetugo1(ListCnt + 1, 4) = CadData(LCnt, 13)
                                Else
                                    ' Column 4 falls back to column 9 when column 13 is 5 or less.
                                    ' For example, column 13 = 5 with column 9 = 1820 stores 1820.
                                    KenkokuSetugo1(ListCnt + 1, 4) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    ' Column 10 = 30 with column 11 = 45 stores 75 in column 5.
                                    KenkokuSetugo1(ListCnt + 1, 5) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo1(ListCnt + 1, 5) = CadData(LCnt, 10)
                                End If
No14Setug:
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And ((CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 4) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 4) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' This mode 4 one-end branch covers type 41 walls and type 4 walls
                                ' with one end on the line. The grid lookup still uses kind 2
                                ' lines matched on their Y, and no width or opening is written.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Column 1 takes the X of whichever end matched this key.
                                If CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' When the start is both on the line and on the key, its X is
                                    ' used, even if the end would also have matched.
                                    KenkokuSetugo1(ListCnt + 1, 1) = CadData(LCnt, 1)                                        'Ｘ始点
                                Else
                                    ' This is reached when only the end satisfied the test.
                                    KenkokuSetugo1(ListCnt + 1, 1) = CadData(LCnt, 3)                                        'Ｘ終点
                                End If
                                ' Column 16 is the key Y, whichever end matched.
                                KenkokuSetugo1(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 6 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Type 6 entries in mode 4 match only by their start: the start X
                                ' must be on the line at the start Y, and the start Y on the key.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo1(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Column 1 is the entry's start X and column 16 the key Y. Width
                                ' and opening are not written for type 6.
                                KenkokuSetugo1(ListCnt + 1, 1) = CadData(LCnt, 1)                                            'Ｘ始点
                                KenkokuSetugo1(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                KenkokuSetugo1(ListCnt + 1, 15) = "有"
                            End If
                        ElseIf CadData(LCnt, 8) = 2 Then
                            ' Attribute 2 mirror of the mode 4 attribute 1 branches, writing into
                            ' KenkokuSetugo2.
                            If CadData(LCnt, 0) = 4 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This mode 4 attribute 2 start-side branch uses the same tests as
                                ' the attribute 1 branch above but writes KenkokuSetugo2, so
                                ' attribute 1 and attribute 2 walls at one point fill the two
                                ' arrays in the same row.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Column 1 is the wall's exact start X and column 16 the key Y, as
                                ' for attribute 1.
                                KenkokuSetugo2(ListCnt + 1, 1) = CadData(LCnt, 1)                                            'Ｘ始点
                                KenkokuSetugo2(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                ' A wall from (0,0) to (450,900) has length 1006.2, truncated to
                                ' 1006, so it is not short and skips RenkabeChk.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No13Setug
                                        Else
                                            GoTo No13Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    KenkokuSetugo2(ListCnt + 1, 2) = CadData(LCnt, 13)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 2) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    KenkokuSetugo2(ListCnt + 1, 3) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 3) = CadData(LCnt, 10)
                                End If
No13Setug:
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 4 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 4) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 4) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This mode 4 attribute 2 end-side branch is reached only when the
                                ' wall's start Y is not on this key but its end Y is.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' The end X is stored because the end is the point on this key,
                                ' and column 16 is still the key Y.
                                KenkokuSetugo2(ListCnt + 1, 1) = CadData(LCnt, 3)                                            'Ｘ終点
                                KenkokuSetugo2(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ終点
                                If Miman900Chk = False Then
                                    ' This is the same whole-wall length as on the start side, so
                                    ' the length test gives the same result on both rows of the
                                    ' wall.
                                    SumSyahen = Fix(Math.Sqrt((CadData(LCnt, 3) - CadData(LCnt, 1)) ^ 2 + (CadData(LCnt, 4) - CadData(LCnt, 2)) ^ 2))
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(LCnt, 0)         '種類
                                            RenkabeDATAChk(1) = CadData(LCnt, 1)         'X始点
                                            RenkabeDATAChk(2) = CadData(LCnt, 2)         'Ｙ始点
                                            RenkabeDATAChk(3) = CadData(LCnt, 3)         'Ｘ終点
                                            RenkabeDATAChk(4) = CadData(LCnt, 4)         'Ｙ終点
                                            ' Slot 5 is always 2 in this branch.
                                            RenkabeDATAChk(5) = CadData(LCnt, 8)         '属性
                                            RenkabeDATAChk(6) = CadData(LCnt, 12)        '高さ
                                            RenkabeChk()                                '聯壁チェック
                                            If Renkabe = False Then GoTo No15Setug
                                        Else
                                            GoTo No15Setug
                                        End If
                                    End If
                                End If
                                '幅
                                If Val(CadData(LCnt, 13)) > 5 Then
                                    KenkokuSetugo2(ListCnt + 1, 4) = CadData(LCnt, 13)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 4) = CadData(LCnt, 9)
                                End If
                                '開口幅
                                If CadData(LCnt, 10) = 30 Then
                                    KenkokuSetugo2(ListCnt + 1, 5) = CadData(LCnt, 10) + CadData(LCnt, 11)
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 5) = CadData(LCnt, 10)
                                End If
No15Setug:
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf (CadData(LCnt, 0) = 4 Or CadData(LCnt, 0) = 41) And ((CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(LCnt, 3) >= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 3) <= ((CadData(LCnt, 4) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 4) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 4) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' This mode 4 attribute 2 one-end branch takes type 41 walls and
                                ' type 4 walls with only one end on the line, and columns 2 to 5
                                ' are not written.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' Column 1 takes the X of whichever end matched this key.
                                If CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(ListCnt + 1, 1) = CadData(LCnt, 1)                                        'Ｘ始点
                                Else
                                    KenkokuSetugo2(ListCnt + 1, 1) = CadData(LCnt, 3)                                        'Ｘ終点
                                End If
                                ' Column 16 is the key Y, whichever end matched.
                                KenkokuSetugo2(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            ElseIf CadData(LCnt, 0) = 6 And (CadData(LCnt, 1) >= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(LCnt, 1) <= ((CadData(LCnt, 2) - NanameSinData(NTori, 2)) * Keta + NanameSinData(NTori, 1)) + SakuzuGosa) And CadData(LCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And CadData(LCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' This mode 4 attribute 2 branch for type 6 entries mirrors the
                                ' attribute 1 type 6 branch.
                                For BCnt = 1 To SinCount
                                    If SinData(BCnt, 0) = 2 And (SinData(BCnt, 2) >= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 - SakuzuGosa And SinData(BCnt, 2) <= (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ListCnt + 1, 0) = SinData(BCnt, 9)
                                        KenkokuSetugo2(ListCnt + 1, 20) = SinData(BCnt, 18)
                                    End If
                                Next
                                ' The row gets the start X, the key Y and the mark. Width and
                                ' opening are never written for type 6 entries.
                                KenkokuSetugo2(ListCnt + 1, 1) = CadData(LCnt, 1)                                            'Ｘ始点
                                KenkokuSetugo2(ListCnt + 1, 16) = (Val(ListBox3.Items(ListCnt).ToString) - 500000) / 10    'Ｙ始点
                                KenkokuSetugo2(ListCnt + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
            Next
        End If

    End Sub
End Class
