Partial Public Class SetugoKekka

	' 表の左ボタンドラッグ開始（MouseMove/MouseUp が続きを行う）
	Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
		' Dragging is allowed only when the picture is wider or taller than the panel, so there is
		' a hidden part to scroll to.
		If PictureBox1.Width > Panel1.Width Or PictureBox1.Height > Panel1.Height Then
			If e.Button = Windows.Forms.MouseButtons.Left Then
				IsDragging = True
				DiffPoint = New Point(e.X, e.Y)
				PictureBox1.Cursor = Cursors.SizeAll
			End If
		End If
	End Sub

End Class
