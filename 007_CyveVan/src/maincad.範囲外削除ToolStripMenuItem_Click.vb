' Menu handlers on the main CAD form that bulk-edit the shared CadData table, remove the
' user-drawn display-range boundary, and open editing panels. Each deletion handler first zeroes
' matching rows, then sets HozonCHK to True, calls DataSeiri, and then redraws with GamenSaihyoji;
' the range deletion relies on that order to read Kaku4Count and Kaku3Count afterwards. Handlers
' that open an editor disable the menus and main controls and leave them disabled when they
' return. Option Strict Off is what allows the late-bound sender.tag reads used to choose a case.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	
	Private Sub 性能床関連全削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 床剛性全削除ToolStripMenuItem.Click, 火打全削除ToolStripMenuItem.Click
		
		Dim LineCount2 As Integer
		Dim i As Integer
		
		' The menu item's Tag chooses the case. A Tag matching no case deletes nothing but still
		' disables the 戻る menu item and toolbar button at the end.
		Select Case sender.tag
			
			Case Is = 1
				
				If MessageBox.Show("この階の、床剛性を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
				
				' This check runs only after the user confirms. The loop below includes index
				' LineCount itself.
				If LineCount = 0 Then Exit Sub
				
				For LineCount2 = 0 To LineCount
					' A type-13 row on the current floor (column 8 equals Kaisu) is cleared in all
					' 16 columns, including its type code in column 0.
					If CadData(LineCount2, 0) = 13 And CadData(LineCount2, 8) = Kaisu Then
						For i = 0 To 15
							CadData(LineCount2, i) = 0
						Next 
					End If
					
					' A type-14 row on the current floor is kept, because columns 0 to 10 survive,
					' including the type code. Only its columns 11 to 15 are reset.
					If CadData(LineCount2, 0) = 14 And CadData(LineCount2, 8) = Kaisu Then
						For i = 11 To 15
							CadData(LineCount2, i) = 0
						Next 
					End If
					
				Next 
				' Setting HozonCHK to True marks unsaved changes. The range-deletion handler
				' checks this flag before it asks for confirmation.
				HozonCHK = True
				
				' All matching rows are zeroed before DataSeiri runs, and the redraw comes after
				' it.
				DataSeiri()
				GamenSaihyoji()
				
			Case Is = 2
				
				If MessageBox.Show("この階の、火打を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
				
				If LineCount = 0 Then Exit Sub
				
				For LineCount2 = 0 To LineCount
					If CadData(LineCount2, 0) = 12 And CadData(LineCount2, 8) = Kaisu Then
						For i = 0 To 15
							CadData(LineCount2, i) = 0
						Next 
					End If
				Next 
				HozonCHK = True
				
				DataSeiri()
				GamenSaihyoji()
				
			Case Is = 3
				
				If MessageBox.Show("この階の、この方向の床区画を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
				
				If LineCount = 0 Then Exit Sub
				
				For LineCount2 = 0 To LineCount
					' Besides the floor match, column 6 must equal YukaKukakuHoko, so only type-14
					' rows for the current direction are cleared.
					If CadData(LineCount2, 0) = 14 And CadData(LineCount2, 8) = Kaisu And CadData(LineCount2, 6) = YukaKukakuHoko Then
						For i = 0 To 15
							CadData(LineCount2, i) = 0
						Next 
					End If
				Next 
				HozonCHK = True
				
				DataSeiri()
				GamenSaihyoji()
				
		End Select
		
		戻るToolStripMenuItem.Enabled = False
		ToolStrip戻る.Enabled = False
		
	End Sub
	
	
	Private Sub 火打一括変換ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 火打一括変換ToolStripMenuItem.Click
		' Show returns at once. The menus and panels disabled here therefore stay disabled until
		' other code re-enables them.
		ZokuseiHensyuChk = 1
		
		ファイルToolStripMenuItem.Enabled = False
		読込履歴ToolStripMenuItem.Enabled = False
		編集ToolStripMenuItem.Enabled = False
		通り芯編集ToolStripMenuItem.Enabled = False
		表示ToolStripMenuItem.Enabled = False
		印刷ToolStripMenuItem.Enabled = False
		ツールToolStripMenuItem.Enabled = False
		環境設定ToolStripMenuItem.Enabled = False
		ヘルプToolStripMenuItem.Enabled = False
		
		' DoEvents lets the disabled menus repaint before the remaining controls are locked.
		System.Windows.Forms.Application.DoEvents()
		
		Panel入力状態.Enabled = False
		GroupBox1.Enabled = False
		GroupBox2.Enabled = False
		Panelグリッド分割.Enabled = False
		ToolStrip1.Enabled = False
		main_bord.Enabled = False
		
		zokuseihensyu.Show()
		
	End Sub
	
	
	Private Sub 範囲外削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 表示座標範囲外削除ToolStripMenuItem.Click
		
		Dim i As Integer
		
		Dim k123w As Single
		Dim K123S As Single
		Dim k4w As Single
		Dim k4S As Single
		Dim LineCount2 As Integer
		Dim j As Integer
		
		Dim Delcnt As Integer
		Dim DelYaneCnt As Integer
		Dim Kaku4Mae As Integer
		Dim Kaku3Mae As Integer
		
		Delcnt = 0
		Kaku4Mae = 0
		Kaku3Mae = 0
		K123S = 0
		k4S = 0
		k123w = 0
		k4w = 0
		
		' The four- and three-sided floor counts are saved before deletion. After DataSeiri, the
		' difference from the current counts is reported as the number removed.
		Kaku4Mae = Kaku4Count
		Kaku3Mae = Kaku3Count
		' An empty table exits silently, before the unsaved-changes prompt.
		If LineCount = 0 Then Exit Sub
		If HozonCHK = True Then
			
			If MessageBox.Show("現在の入力内容が保存されていません。" & vbCr & "安全のため、保存してされた方が良いでしょう。" & vbCr & vbCr & "このまま操作を、継続しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
				Exit Sub
			End If
		End If
		
		Select Case sender.tag
			Case Is = 1
				
				' If the boundary display is off, it is turned on and the screen redrawn, so the
				' user sees the frame before confirming it.
				If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
					表示座標範囲線表示ToolStripMenuItem.Checked = True
					GamenSaihyoji()
					If MessageBox.Show("表示した枠線で、作業します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> System.Windows.Forms.DialogResult.Yes Then
						Exit Sub
					End If
				End If
				
				If MessageBox.Show("全階、表示座標範囲外の全てのＤＡＴＡを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
				' The value 1000 in KyokaiData(1, 0) marks a user-entered boundary. Without it,
				' the fixed HyojiZahyo limit is used instead.
				If KyokaiData(1, 0) = 1000 Then
					
					' Builds the axis-aligned bounding box of boundary rows 1 to 4. K123S and k4S
					' become the max and min of columns 1 and 3, and k123w and k4w the max and min
					' of columns 2 and 4. Row 1 seeds all four values. For example, column-1 and
					' column-3 values 0, 9100, 9100 and 0 give K123S = 9100 and k4S = 0. A
					' non-rectangular boundary is treated as its box.
					For i = 1 To 4
						If i = 1 Then
							K123S = Val(KyokaiData(1, 1))
							k4S = Val(KyokaiData(1, 1))
							k123w = Val(KyokaiData(1, 2))
							k4w = Val(KyokaiData(1, 2))
							If K123S < Val(KyokaiData(1, 3)) Then
								K123S = Val(KyokaiData(1, 3))
							End If
							If k4S > Val(KyokaiData(1, 3)) Then
								k4S = Val(KyokaiData(1, 3))
							End If
							
							If k123w < Val(KyokaiData(1, 4)) Then
								k123w = Val(KyokaiData(1, 4))
							End If
							If k4w > Val(KyokaiData(1, 4)) Then
								k4w = Val(KyokaiData(1, 4))
							End If
						Else
							If K123S < Val(KyokaiData(i, 1)) Then
								K123S = Val(KyokaiData(i, 1))
							End If
							If k4S > Val(KyokaiData(i, 1)) Then
								k4S = Val(KyokaiData(i, 1))
							End If
							If K123S < Val(KyokaiData(i, 3)) Then
								K123S = Val(KyokaiData(i, 3))
							End If
							If k4S > Val(KyokaiData(i, 3)) Then
								k4S = Val(KyokaiData(i, 3))
							End If
							
							If k123w < Val(KyokaiData(i, 2)) Then
								k123w = Val(KyokaiData(i, 2))
							End If
							If k4w > Val(KyokaiData(i, 2)) Then
								k4w = Val(KyokaiData(i, 2))
							End If
							If k123w < Val(KyokaiData(i, 4)) Then
								k123w = Val(KyokaiData(i, 4))
							End If
							If k4w > Val(KyokaiData(i, 4)) Then
								k4w = Val(KyokaiData(i, 4))
							End If
						End If
					Next 
					
					Delcnt = 0
					DelYaneCnt = 0
					For LineCount2 = 0 To LineCount
						
						' A row is deleted if either endpoint lies outside the box on any side.
						' The comparisons are strict, so a point on the edge is kept: 9100
						' survives, while 9200 is deleted.
						If (Val(CadData(LineCount2, 1)) > K123S Or Val(CadData(LineCount2, 1)) < k4S) OrElse (Val(CadData(LineCount2, 3)) > K123S Or Val(CadData(LineCount2, 3)) < k4S) OrElse (Val(CadData(LineCount2, 2)) > k123w Or Val(CadData(LineCount2, 2)) < k4w) OrElse (Val(CadData(LineCount2, 4)) > k123w Or Val(CadData(LineCount2, 4)) < k4w) Then
							
							Delcnt = Delcnt + 1
							' Deleted rows of types 2, 10, 21, 5 and 51 count only toward Delcnt.
							' Every other type also counts toward DelYaneCnt, which is the number
							' reported as walls and other data.
							If CadData(LineCount2, 0) = 2 Or CadData(LineCount2, 0) = 10 Or CadData(LineCount2, 0) = 21 Or CadData(LineCount2, 0) = 5 Or CadData(LineCount2, 0) = 51 Then
							Else
								DelYaneCnt = DelYaneCnt + 1
							End If
							For j = 0 To 15
								CadData(LineCount2, j) = 0
							Next 
						End If
					Next 
				Else
					Delcnt = 0
					DelYaneCnt = 0
					
					For LineCount2 = 0 To LineCount
						
						' The fallback box is a square centred on the origin. With a HyojiZahyo of
						' 20000, a coordinate of -20500 triggers deletion and -20000 does not.
						If Math.Abs(CadData(LineCount2, 1)) > HyojiZahyo Or Math.Abs(CadData(LineCount2, 2)) > HyojiZahyo Or Math.Abs(CadData(LineCount2, 3)) > HyojiZahyo Or Math.Abs(CadData(LineCount2, 4)) > HyojiZahyo Then
							
							Delcnt = Delcnt + 1
							If CadData(LineCount2, 0) = 2 Or CadData(LineCount2, 0) = 10 Or CadData(LineCount2, 0) = 21 Or CadData(LineCount2, 0) = 5 Or CadData(LineCount2, 0) = 51 Then
							Else
								DelYaneCnt = DelYaneCnt + 1
							End If
							For j = 0 To 15
								CadData(LineCount2, j) = 0
							Next 
							
						End If
					Next 
				End If
				
				HozonCHK = True
				
				DataSeiri()
				GamenSaihyoji()
				
				' When nothing is deleted, one message is shown. Otherwise three messages follow,
				' one each for the other-data, four-sided floor and three-sided floor counts.
				If Delcnt = 0 Then
					
					MessageBox.Show("該当する床・壁・その他ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					
				Else
					
					If DelYaneCnt = 0 Then
						MessageBox.Show("該当する壁・その他ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Else
						MessageBox.Show("該当する壁・その他ＤＡＴＡが存在しましたので、" & vbCr & vbCr & DelYaneCnt & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
					
					If Kaku4Mae = Kaku4Count Then
						MessageBox.Show("該当する四角床関連ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Else
						MessageBox.Show("該当する四角床関連ＤＡＴＡが存在しましたので、" & vbCr & vbCr & Kaku4Mae - Kaku4Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
					
					If Kaku3Mae = Kaku3Count Then
						MessageBox.Show("該当する三角床関連ＤＡＴＡはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Else
						MessageBox.Show("該当する三角床関連ＤＡＴＡが存在しましたので、" & vbCr & vbCr & Kaku3Mae - Kaku3Count & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
					
				End If
				
			' Tag 2 deletes nothing. The unsaved-changes prompt has still been shown, and the 戻る
			' controls are still disabled below.
			Case Is = 2
				
		End Select
		
		戻るToolStripMenuItem.Enabled = False
		ToolStrip戻る.Enabled = False
	End Sub
	
	
	Private Sub 表示座標範囲線削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示座標範囲線削除ToolStripMenuItem.Click
		
		Dim i As Integer
		Dim j As Integer
		
		' Without the 1000 marker there is no boundary to remove.
		If KyokaiData(1, 0) <> 1000 Then
			MessageBox.Show("入力された表示座標範囲線は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			Exit Sub
		Else
			If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
				表示座標範囲線表示ToolStripMenuItem.Checked = True
				GamenSaihyoji()
			End If
		End If
		
		If MessageBox.Show("入力した表示座標範囲線を、削除します。" & vbCr & vbCr & "今後は、「環境設定」「DATA・Printer」の" & vbCr & "「表示座標範囲の設定」に登録された距離で、" & vbCr & "判断します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
			Exit Sub
		Else
			
			' Clears the whole 5x5 block, including the marker in KyokaiData(1, 0). Later range
			' deletions therefore take the HyojiZahyo path.
			For i = 0 To 4
				For j = 0 To 4
					KyokaiData(i, j) = 0
				Next 
			Next 
			
			表示座標範囲線表示ToolStripMenuItem.Checked = True
			表示座標範囲線表示ToolStripMenuItem.Enabled = True
			
			表示座標範囲線削除ToolStripMenuItem.Enabled = False
			HozonCHK = True
			
			GamenSaihyoji()
			
		End If
		
	End Sub
	
	
	Private Sub 室名リストの修正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 室名リストの修正ToolStripMenuItem.Click
		
		Dim s1 As String
		Dim YaOhZai As Integer
		Dim PochZai As Integer
		
		s1 = ""
		YaOhZai = 0
		PochZai = 0
		
		' Any runtime error from here on, including one raised while loading the list, jumps to L0
		' and shows the corrupt-file message.
		On Error GoTo L0
		
		Text部屋名編集.Text = ""
		
		If Dir(KihonFolder & "\室名一覧.DAT") = "" Then
			MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & "「室名一覧.DAT」のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		End If
		
		室名一覧ファイル３()
		
		' Drops the last two characters of the loaded text. If the text is shorter than two
		' characters, the negative length raises an error, which is handled at L0.
		Text部屋名編集.Text = Strings.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)
		' InStr is a substring test, so any line containing "OH" counts as present. "OH" and ポーチ
		' are appended only when absent.
		If InStr(Text部屋名編集.Text, "OH") = 0 Then YaOhZai = 1
		If InStr(Text部屋名編集.Text, "ポーチ") = 0 Then PochZai = 1
		If YaOhZai = 1 And PochZai = 1 Then
			Text部屋名編集.Text = Text部屋名編集.Text & vbCrLf & "OH" & vbCrLf & "ポーチ"
		ElseIf YaOhZai = 1 Then 
			Text部屋名編集.Text = Text部屋名編集.Text & vbCrLf & "OH"
		ElseIf PochZai = 1 Then 
			Text部屋名編集.Text = Text部屋名編集.Text & vbCrLf & "ポーチ"
		End If
		
		Panel部屋名編集.Top = 70
		' Centres the panel horizontally on the form, shifted 3 pixels left. Int truncates
		' half-pixel results.
		Panel部屋名編集.Left = Int((Me.Width - Panel部屋名編集.Width) / 2 - 3)
		
		ファイルToolStripMenuItem.Enabled = False
		読込履歴ToolStripMenuItem.Enabled = False
		編集ToolStripMenuItem.Enabled = False
		
		通り芯編集ToolStripMenuItem.Enabled = False
		表示ToolStripMenuItem.Enabled = False
		印刷ToolStripMenuItem.Enabled = False
		ツールToolStripMenuItem.Enabled = False
		環境設定ToolStripMenuItem.Enabled = False
		ヘルプToolStripMenuItem.Enabled = False
		
		System.Windows.Forms.Application.DoEvents()
		
		Panel入力状態.Enabled = False
		GroupBox1.Enabled = False
		GroupBox2.Enabled = False
		Button接合金物一覧.Enabled = False
		ToolStrip1.Enabled = False
		main_bord.Enabled = False
		
		Panel部屋名編集.Visible = True
		Label99.Text = "室名一覧.DAT"
		' Exit Sub keeps the normal path from falling into the error handler.
		Exit Sub
L0: 
		
		' The same message is shown whatever the error was, including an error in the text
		' trimming above.
		MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
		
	End Sub
	
End Class
