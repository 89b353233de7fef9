' Batch-creates floor sections from the menu: it stops with a message unless CadData has a type-13
' row and some SinData row passes the column 8/10/11 test, then confirms with the user and calls
' 床区画一括作成確認, 床区画複数剛性判定 and resets JikuHyoji.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	'床区画一括作成
	Private Sub 床区画一括作成ToolStripMenuItem_Click( _
	   ByVal sender As System.Object, _
	   ByVal e As System.EventArgs _
	 ) Handles 床区画一括作成ToolStripMenuItem.Click

		Dim i As Integer
		Dim j As Integer
		
		'床剛性が入力されていなければ処理終了
		For i = 1 To LineCount
			If CadData(i, 0) = 13 Then
				Exit For
			End If
		Next 
		
		' i reaches LineCount+1 only when no row has type 13; with LineCount 0 the loop never
		' runs, i stays 1 and the message shows.
		If i = LineCount + 1 Then
			MessageBox.Show("床剛性が入力されていませんので、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Return
		End If
		
		'耐力線が設定されていなければ処理終了
		For j = 1 To SinCount
			' Column 8 value 5 can match either branch, through column 10 or column 11.
			If ((SinData(j, 8) = 1 Or SinData(j, 8) = 5) And SinData(j, 10) = 1) Then
				Exit For
			ElseIf ((SinData(j, 8) = 2 Or SinData(j, 8) = 5) And SinData(j, 11) = 1) Then 
				Exit For
			End If
		Next 
		
		If j = SinCount + 1 Then
			MessageBox.Show("耐力線が設定されていませんので、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Return
		End If
		
		'既に一括作成済だった場合
		For i = 1 To LineCount
			If CadData(i, 0) = 14 Then
				If MessageBox.Show("床区画が既に入力されています。" & vbCr & vbCr & "それを破棄して、最初からやり直しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
					Return
				End If
				Exit For
			End If
		Next 
		
		' Skipped when a type-14 row was found and discarding was accepted, so only one prompt
		' appears.
		If i = LineCount + 1 Then
			If MessageBox.Show("床区画を一括作成します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
				Return
			End If
		End If
		
		Call 床区画一括作成確認()

		'床区画一括作成終了後、再計算
		MessageBox.Show("床区画の一括作成が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
		RadioButtonＸ方向.Checked = True
		
		Call 床区画複数剛性判定()
		JikuHyoji = 0
	End Sub
End Class
