' Assigns one graded value to column 7 of row MMM in the shared KenkokuSetugo1 table, using two
' code-and-value pairs from that same row. Column 3 is a code read with the value in column 2, and
' column 5 is a code read with the value in column 4. A single long If/ElseIf chain first splits
' on which side carries a code, then on which families of codes meet, and each family has its own
' grading table. The order of the arms matters, because an early arm claims code pairs that later
' arms also list. The caller must set MMM before each call and read column 7 afterwards.
Option Strict Off
Option Explicit On

Partial Module Module1
	
	''' <summary>
	''' Takes no parameters and returns nothing; the row comes from MMM, so an out-of-range MMM
	''' fails on the first array read. Possible results are -2, -0.5, 0, 0.5, 1, 2, 2.5 and 4. If no
	''' arm of the outer chain matches, column 7 keeps whatever value it held before the call, for
	''' example when columns 3 and 5 both hold 0.
	''' </summary>
	Public Sub SetugoKeisanAllahosei21()
		'取り合い形式により区分を張り分ける
		'***** 座金溶接 *****
		If KenkokuSetugo1(MMM, 3) <> 0 And (KenkokuSetugo1(MMM, 5) = 0 Or KenkokuSetugo1(MMM, 5) = 20 Or KenkokuSetugo1(MMM, 5) = 30) Then
			' This arm runs when only the column 3 side carries a code: column 3 is nonzero and
			' column 5 is 0, 20 or 30. A row with 20 in both columns lands here, not in the
			' mirrored arm, because this arm is tested first. Three blocks follow, and each later
			' block overwrites column 7 when it matches, so only this first block needs an Else to
			' guarantee a value. On this side, codes 1 and 5 give negative results and codes 2 and
			' 6 give positive ones.
			If KenkokuSetugo1(MMM, 3) = 1 And (KenkokuSetugo1(MMM, 2) = 1.5 Or KenkokuSetugo1(MMM, 2) = 2) Then 'T継手
				' Column 2 of 1.5 or 2 gives -0.5 and 3 gives -2; any other value with code 1,
				' such as 1, falls through to the Else and gives 0.
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 1 And KenkokuSetugo1(MMM, 2) = 3 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 3) = 5 And (KenkokuSetugo1(MMM, 2) = 2 Or KenkokuSetugo1(MMM, 2) = 2.5) Then 
				' Code 5 uses the same two results as code 1, but its thresholds are half a step
				' higher: 2 or 2.5 instead of 1.5 or 2, and 3.5 instead of 3.
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 5 And KenkokuSetugo1(MMM, 2) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 3) = 2 And (KenkokuSetugo1(MMM, 2) = 1.5 Or KenkokuSetugo1(MMM, 2) = 2) Then 'K継手
				' Codes 2 and 6 repeat the tables of codes 1 and 5 with the sign reversed.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 2 And KenkokuSetugo1(MMM, 2) = 3 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 3) = 6 And (KenkokuSetugo1(MMM, 2) = 2 Or KenkokuSetugo1(MMM, 2) = 2.5) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 6 And KenkokuSetugo1(MMM, 2) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			Else
				' Every other code lands here, including those handled by the two blocks below.
				' For example, column 3 = 31 first gets 0 here and is then overwritten with -0.5
				' by the next block. Codes that none of the three blocks match, such as 3 or 20,
				' keep this 0.
				KenkokuSetugo1(MMM, 7) = 0
			End If
			
			'**************************片面フ゜ラク゛**************************
			If KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Then 'T継手 溶接判定
				' Unlike codes 1 and 5 above, codes 31, 34 and 37 are graded without reading
				' column 2.
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 37 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 35 Then 'K継手 溶接判定
				' Codes 32 and 35 give 0.5 and 38 gives 2, the sign-reversed counterparts of 31,
				' 34 and 37.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 38 Then 
				KenkokuSetugo1(MMM, 7) = 2
			End If
			
			'四辺スミ肉及び取り合い重ね
			If KenkokuSetugo1(MMM, 3) = 40 And (KenkokuSetugo1(MMM, 2) = 2.5 Or KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then 
				' Codes 40 to 43 are graded by exact equality on column 2. For 40 and 41 the lower
				' set is 2.5, 3 or 3.5 and the higher value is 4; for 42 and 43 they are 3 or 3.5
				' and 4.5. A value outside these sets, such as 40 with column 2 = 2, matches
				' nothing and keeps the 0 from the first block.
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 40 And KenkokuSetugo1(MMM, 2) = 4 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 3) = 42 And (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then 
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 42 And KenkokuSetugo1(MMM, 2) = 4.5 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 3) = 41 And (KenkokuSetugo1(MMM, 2) = 2.5 Or KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then 
				' Codes 41 and 43 use the same thresholds as 40 and 42, with positive results.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 4 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 3) = 43 And (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 4.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 0 Or KenkokuSetugo1(MMM, 3) = 20 Or KenkokuSetugo1(MMM, 3) = 30) And KenkokuSetugo1(MMM, 5) <> 0 Then 
			
			' Mirror of the arm above for rows where only column 5 carries a code: column 3 is 0,
			' 20 or 30, column 5 is nonzero, and column 4 supplies the value. The tables match the
			' first arm with every sign reversed, so code 1 with column 4 = 3 gives 2 here, where
			' code 1 with column 2 = 3 gave -2. A row with 0 in both columns satisfies neither
			' this condition nor the previous one.
			If KenkokuSetugo1(MMM, 5) = 1 And (KenkokuSetugo1(MMM, 4) = 1.5 Or KenkokuSetugo1(MMM, 4) = 2) Then 'T継手
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 1 And KenkokuSetugo1(MMM, 4) = 3 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 5) = 5 And (KenkokuSetugo1(MMM, 4) = 2 Or KenkokuSetugo1(MMM, 4) = 2.5) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 5 And KenkokuSetugo1(MMM, 4) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 5) = 2 And (KenkokuSetugo1(MMM, 4) = 1.5 Or KenkokuSetugo1(MMM, 4) = 2) Then 'K継手
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 2 And KenkokuSetugo1(MMM, 4) = 3 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 5) = 6 And (KenkokuSetugo1(MMM, 4) = 2 Or KenkokuSetugo1(MMM, 4) = 2.5) Then 
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 6 And KenkokuSetugo1(MMM, 4) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = -2
			Else
				' As in the first arm, this 0 is a fallback that the two blocks below may
				' overwrite; a column 5 code of 37 ends at 2 rather than 0.
				KenkokuSetugo1(MMM, 7) = 0
			End If
			
			'**************************片面フ゜ラク゛**************************
			If KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 34 Then 'T継手 溶接判定
				' On this side, 31 and 34 are positive while 32, 35 and 38 are negative, the
				' reverse of the column 3 side.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 37 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Then 'K継手 溶接判定
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 38 Then 
				KenkokuSetugo1(MMM, 7) = -2
			End If
			
			'四辺スミ肉及び取り合い重ね
			If KenkokuSetugo1(MMM, 5) = 40 And (KenkokuSetugo1(MMM, 4) = 2.5 Or KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 
				' Column 4 uses the same thresholds here that column 2 used in the first arm.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 4 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 5) = 42 And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 4.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf KenkokuSetugo1(MMM, 5) = 41 And (KenkokuSetugo1(MMM, 4) = 2.5 Or KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 41 And KenkokuSetugo1(MMM, 4) = 4 Then 
				KenkokuSetugo1(MMM, 7) = -2
			ElseIf KenkokuSetugo1(MMM, 5) = 43 And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 
				KenkokuSetugo1(MMM, 7) = -0.5
			ElseIf KenkokuSetugo1(MMM, 5) = 43 And KenkokuSetugo1(MMM, 4) = 4.5 Then 
				KenkokuSetugo1(MMM, 7) = -2
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 42) And (KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 6 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 38 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 43) Then 'T継手
			' This arm runs before the graded arms below. It gives 0 for any pairing of a column 3
			' code from 1, 5, 31, 34, 37, 40 and 42 with a column 5 code from 2, 6, 10, 13, 15,
			' 17, 32, 35, 38, 41 and 43, without reading columns 2 or 4. Later arms list some of
			' these pairs, such as column 3 = 1 with column 5 = 2, but never see them; moving this
			' arm down would change their results.
			KenkokuSetugo1(MMM, 7) = 0
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) Then 
			' Both sides hold 1, 2, 5 or 6, except the pairs claimed by the previous arm. Each
			' side counts as large, small or neither. Large is a value of 3 or 3.5 for any of
			' these codes; small is 1 with code 1 or 2, or 1.5 with code 5 or 6. The tests run
			' from most to least specific: both large gives 4, both small 0, one of each 2, one
			' small 0.5, one large 2.5, otherwise 1.
			If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 'K継手
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf ((KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)))) Or ((KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)))) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) Or ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then 
				' Example: column 3 = 2 with column 2 = 3, and column 5 = 5 with column 4 = 2.
				' Column 2 is large, but column 4 is neither large nor small for code 5, because
				' small for code 5 means 1.5. So every test above fails and this one gives 2.5.
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				' Reached when neither side is large or small, for example code 1 with 2 against
				' code 6 with 2.5, or any value that matches no listed size.
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
			' Column 3 holds 1, 2, 5 or 6 and column 5 holds a code from 31 to 38, except pairs of
			' 1 or 5 with 32, 35 or 38 taken earlier. The column 5 side has no value test: 37 and
			' 38 count as large, and the other codes count as neither, so that side is never
			' small. The ladder is otherwise the one above, so the possible results are 4, 2, 0.5,
			' 2.5 or 1, and 0 cannot occur.
			If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)) Then 
				' Example: column 3 = 5 with column 2 = 1.5 and column 5 = 34 gives 0.5, since
				' column 3 is small and 34 is not 37 or 38.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then 
			' Column 3 holds 1, 2, 5 or 6 and column 5 holds 40 to 43, except pairs of 1 or 5 with
			' 41 or 43. Column 5 is graded by column 4. Large is 4 with 40 or 41, or 4.5 with 42
			' or 43; small is 2 with 40 or 41, or 2.5 with 42 or 43. The ladder is the same as for
			' two sides holding codes 1, 2, 5 and 6.
			If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf ((KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43)))) Or (((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) And ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)))) Then 
				' Example: column 3 = 6 with column 2 = 3.5, and column 5 = 42 with column 4 =
				' 2.5. That is one large side and one small side, so the result is 2.
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) Or ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) Then 
			' This is the 31-to-38 arm with the sides swapped. Column 3 holds 31 to 38 with no
			' value test, so 37 and 38 count as large, and column 5 holds 1, 2, 5 or 6, graded by
			' column 4. Pairs of 31, 34 or 37 with 2 or 6 were already set to 0 by the earlier
			' arm.
			If (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) And (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Or (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
			'**************************両面フ゜ラク゛**************************
		ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
			' Both sides hold codes from 31 to 38, and neither column 2 nor column 4 is read; the
			' grade counts how many sides hold 37 or 38. Two such sides give 4, one gives 2.5 and
			' none gives 1. Pairs of 31, 34 or 37 with 32, 35 or 38 never get here, so 37 with 38
			' gives 0 from the earlier arm, not 4.
			If (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 'T継手 溶接判定
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Or (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then 
			' Column 3 holds 31 to 38 with no value test, and column 5 holds 40 to 43, graded by
			' column 4 with the code-dependent sizes. The column 3 side can never be small. A
			' large column 3 gives 4 with a large column 5 and 2 with a small one; one large side
			' alone gives 2.5. A small column 5 with a column 3 that is not large falls through to
			' 1.
			If (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) Then 
			' Column 3 holds 40 to 43, graded by column 2 with the same code-dependent sizes that
			' column 5 uses above. Column 5 holds 1, 2, 5 or 6, graded by column 4. The ladder
			' matches the one for two sides holding codes 1, 2, 5 and 6, and pairs of 40 or 42
			' with 2 or 6 were already set to 0 earlier.
			If (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf ((KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43)))) Or (((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)))) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) Or ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Or ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) Then 
			' This is the swapped form of the arm that pairs 31 to 38 in column 3 with 40 to 43 in
			' column 5. Here column 5 holds 37 or 38 to count as large and column 3 is graded by
			' column 2, so the results are 4, 2, 2.5 or 1.
			If (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) And ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Or ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
			'四辺スミ肉及び取り合い重ね
		ElseIf (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then 
			' Both sides hold 40 to 43, and each is graded by its own value. Pairs of 40 or 42
			' with 41 or 43 were set to 0 earlier. Only 40 or 42 against 40 or 42, and 41 or 43
			' against any code from 40 to 43, reach this ladder.
			If ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 4
			ElseIf ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				' Both fillets at their smallest size give 0, and one at its smallest gives 0.5.
				' Sizes 4 and 4.5 count as large, as in the branches above.
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf (((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43)))) Or (((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43)))) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Or ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				' Example: column 3 = 41 with column 2 = 2, and column 5 = 43 with column 4 = 3.
				' One side is small and the other is neither, so the result is 0.5.
				KenkokuSetugo1(MMM, 7) = 0.5
			ElseIf ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then 
				KenkokuSetugo1(MMM, 7) = 2.5
			Else
				KenkokuSetugo1(MMM, 7) = 1
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or (KenkokuSetugo1(MMM, 5) >= 7 And KenkokuSetugo1(MMM, 5) <= 18) Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 Or KenkokuSetugo1(MMM, 5) >= 44) Then 
			' Column 3 holds 2 or 6 and column 5 holds one of the remaining codes: 3, 4, 7 to 18,
			' 33, 36, 39 or 44 and above. Only column 3 is graded: 3 or 3.5 gives 2, the small
			' size for the code (1 for code 2, 1.5 for code 6) gives 0, and anything else gives
			' 0.5. Column 4 is not read.
			If KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 2) = 1 And KenkokuSetugo1(MMM, 3) = 2) Or (KenkokuSetugo1(MMM, 2) = 1.5 And KenkokuSetugo1(MMM, 3) = 6) Then 
				KenkokuSetugo1(MMM, 7) = 0
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 5) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 Or KenkokuSetugo1(MMM, 5) >= 44) Then 
			' Column 3 codes 1 and 5 against the remaining column 5 codes give 0 without a value
			' test. Codes 10, 13, 15 and 17 in column 5 were already caught by the earlier zero
			' arm, with the same result.
			KenkokuSetugo1(MMM, 7) = 0
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 Or KenkokuSetugo1(MMM, 5) >= 44) Then 
			' Column 3 holds 31 to 38 and column 5 holds one of the remaining codes, so only the
			' column 3 code decides. Codes 31, 34 and 37 give 0, 38 gives 2, and 32 or 35 give
			' 0.5. Here 37 and 38 are handled differently, although they grade alike in the arms
			' where both sides carry codes.
			If KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 37 Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf KenkokuSetugo1(MMM, 3) = 38 Then 
				KenkokuSetugo1(MMM, 7) = 2
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 Or KenkokuSetugo1(MMM, 5) >= 44) Then 
			' Column 3 holds 40 to 43 against the remaining column 5 codes. Codes 40 and 42 always
			' give 0. Codes 41 and 43 are graded by column 2: large gives 2, small gives 0 and any
			' other value gives 0.5, so 41 with column 2 = 3 gives 0.5.
			If KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 42 Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf (KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 4) Or (KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 4.5) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 2) Or (KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 2.5) Then 
				KenkokuSetugo1(MMM, 7) = 0
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 5) Then 
			' This is the reverse of the code 2 and 6 arm: column 3 holds one of the remaining
			' codes and column 5 holds 1 or 5, graded by column 4 with the same sizes. Codes 1 and
			' 5 are graded on this side, while on the column 3 side they always gave 0, in line
			' with the sign reversal between the sides.
			If KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 4) = 1 And KenkokuSetugo1(MMM, 5) = 1) Or (KenkokuSetugo1(MMM, 4) = 1.5 And KenkokuSetugo1(MMM, 5) = 5) Then 
				KenkokuSetugo1(MMM, 7) = 0
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 9 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 14 Or KenkokuSetugo1(MMM, 5) = 16) Then 
			' Column 5 codes 9, 12, 14 and 16 give 0.5, except that code 9 with column 4 exactly 5
			' gives 2. Because 9 is also one of the remaining column 3 codes, a row with 9 in both
			' columns lands here.
			If KenkokuSetugo1(MMM, 5) = 9 And KenkokuSetugo1(MMM, 4) = 5 Then 
				KenkokuSetugo1(MMM, 7) = 2
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 6 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 17) Then 
			' Column 5 codes 2, 6, 10, 13, 15 and 17 against the remaining column 3 codes give 0
			' without reading any value.
			KenkokuSetugo1(MMM, 7) = 0
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then 
			' This mirrors the arm where column 3 holds 31 to 38: here 32, 35 and 38 give 0, 37
			' gives 2, and 31 or 34 give 0.5.
			If KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 38 Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf KenkokuSetugo1(MMM, 5) = 37 Then 
				KenkokuSetugo1(MMM, 7) = 2
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then 
			' Column 5 codes 41 and 43 always give 0, while 40 and 42 are graded by column 4:
			' large gives 2, small 0 and otherwise 0.5. A pairing that no arm covers, such as
			' column 3 = 3 with column 5 = 3, leaves column 7 unchanged.
			If KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 43 Then 
				KenkokuSetugo1(MMM, 7) = 0
			ElseIf (KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 4) Or (KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 4.5) Then 
				KenkokuSetugo1(MMM, 7) = 2
			ElseIf (KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 2) Or (KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 2.5) Then 
				KenkokuSetugo1(MMM, 7) = 0
			Else
				KenkokuSetugo1(MMM, 7) = 0.5
			End If
			
		End If
		
	End Sub
End Module
