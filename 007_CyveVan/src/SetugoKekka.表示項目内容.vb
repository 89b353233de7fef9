' Chooses, sizes and draws the result table for the check picked by KabeBaiHyoji and the floor
' radio button, with the TairyokuHyoIchiran routines doing the drawing. For the floor-ratio check
' it also warns about any required joint ratio above 3. The mouse handlers share IsDragging and
' let the user drag PictureBox1 inside Panel1 when the picture is larger, keeping the panel's
' scroll position in step. A separate routine writes the live type-8 CAD lines into ListBox4 as
' colon-joined text and parses them back into HasiraDosasi.
Option Explicit On
Option Strict Off

Imports VB = Microsoft.VisualBasic
Partial Public Class SetugoKekka
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Each branch runs only when its own radio button is checked, so a KabeBaiHyoji value that
	''' disagrees with the selected button leaves the form unchanged. KaiHyoji is set to 0 for the
	''' first floor or 1 otherwise, and this happens before the table routine is called.
	''' </summary>
	Private Sub 表示項目内容()

		'----
		'壁倍率
		'----
		If KabeBaiHyoji = 0 Then
			If Me.Radio耐力壁線.Checked = False Then Exit Sub
			Me.Text = "耐力壁線のチェック"

			' The panel is scrolled back to the top-left so that a freshly sized table starts in
			' view.
			Panel1.VerticalScroll.Value = 0

			Panel1.HorizontalScroll.Value = 0
			If Radio１階.Checked = True Then
				KaiHyoji = 0
				' Height grows 17 per wall line beyond the first in each direction, e.g. 3 X lines
				' and 2 Y lines give 110 + 3*17 + 100 = 261.
				PictureBox1.Height = 110 + (KabeSenCount1X + KabeSenCount1Y - 2) * 17 + 100

				'表示項目枠の表示
				Call TairyokuHyoIchiran()
			Else

				KaiHyoji = 1
				PictureBox1.Height = 110 + (KabeSenCount2X + KabeSenCount2Y - 2) * 17 + 100

				'表示項目枠の表示
				Call TairyokuHyoIchiran()
			End If

			'----
			'火打梁
			'----
		ElseIf KabeBaiHyoji = 1 Then
			If Me.Radio火打梁.Checked = False Then Exit Sub
			Me.Text = "火打構面のチェック"

			Panel1.VerticalScroll.Value = 0

			Panel1.HorizontalScroll.Value = 0
			If Radio１階.Checked = True Then
				KaiHyoji = 0
				' Same row formula as the wall check, plus a fixed extra 520.
				PictureBox1.Height = 110 + (YukaBairituCount1X + YukaBairituCount1Y - 2) * 17 + 100 + 520

				'表示項目枠の表示
				Call TairyokuHyoIchiran1()
			Else

				KaiHyoji = 1
				PictureBox1.Height = 110 + (YukaBairituCount2X + YukaBairituCount2Y - 2) * 17 + 100 + 520

				'表示項目枠の表示
				Call TairyokuHyoIchiran1()
			End If


			'----
			'床倍率
			'----
		ElseIf KabeBaiHyoji = 2 Then
			If Me.Radio床倍率.Checked = False Then Exit Sub
			Me.Text = "床倍率及び床梁・小屋梁の接合部のチェック"

			Panel1.VerticalScroll.Value = 0
			Panel1.HorizontalScroll.Value = 0
			If Radio１階.Checked = True Then
				KaiHyoji = 0
				If YukaBaiHojoCount1 > 0 Then
					' A special floor spec in column 1 of any of rows 0–4 adds 122, and auxiliary
					' rows add 14 each plus 98. For example, 4 X, 3 Y, 2 auxiliary rows and a
					' special spec give 54 + 9*17 + 67 + 709 + 122 + 28 + 98 = 1231.
					If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
						PictureBox1.Height = 54 + (YukaBairituCount1X + YukaBairituCount1Y + 2) * 17 + 67 + 709 + 122 + YukaBaiHojoCount1 * 14 + 98
					Else
						PictureBox1.Height = 54 + (YukaBairituCount1X + YukaBairituCount1Y + 2) * 17 + 67 + 709 + YukaBaiHojoCount1 * 14 + 98
					End If
				Else
					If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
						PictureBox1.Height = 54 + (YukaBairituCount1X + YukaBairituCount1Y + 2) * 17 + 67 + 709 + 122
					Else
						PictureBox1.Height = 54 + (YukaBairituCount1X + YukaBairituCount1Y + 2) * 17 + 67 + 709
					End If
				End If

				'表示項目枠の表示
				Call TairyokuHyoIchiran2()
			Else
				KaiHyoji = 1

				If YukaBaiHojoCount2 > 0 Then
					If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
						PictureBox1.Height = 54 + (YukaBairituCount2X + YukaBairituCount2Y + 2) * 17 + 67 + 709 + 122 + YukaBaiHojoCount2 * 14 + 98
					Else
						PictureBox1.Height = 54 + (YukaBairituCount2X + YukaBairituCount2Y + 2) * 17 + 67 + 709 + YukaBaiHojoCount2 * 14 + 98
					End If
				Else
					If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
						PictureBox1.Height = 54 + (YukaBairituCount2X + YukaBairituCount2Y + 2) * 17 + 67 + 709 + 122
					Else
						PictureBox1.Height = 54 + (YukaBairituCount2X + YukaBairituCount2Y + 2) * 17 + 67 + 709
					End If

				End If

				'表示項目枠の表示
				Call TairyokuHyoIchiran2()
			End If

			'---------------------
			'床倍率の下にチェック欄出力
			'---------------------
			Call 床区画複数剛性判定()


			' One flag per floor and direction, in the order 1st X, 1st Y, 2nd X, 2nd Y.
			Dim KiteSiyou As Integer
			Dim KiteSiyou1 As Integer
			Dim KiteSiyou2 As Integer
			Dim KiteSiyou3 As Integer

			KiteSiyou = 0
			KiteSiyou1 = 0
			KiteSiyou2 = 0
			KiteSiyou3 = 0

			' Rows 0–20 of column 27 are scanned for both floors, whatever floor is selected. Val
			' turns blank or non-numeric text into 0, so such a row never raises a flag.
			For Y = 0 To 20
				If Val(YukaBairituKeisan1X(Y, 27)) > 3 Then
					KiteSiyou = 1
				End If

				If Val(YukaBairituKeisan1Y(Y, 27)) > 3 Then
					KiteSiyou1 = 1
				End If
				If Val(YukaBairituKeisan2X(Y, 27)) > 3 Then
					KiteSiyou2 = 1
				End If

				If Val(YukaBairituKeisan2Y(Y, 27)) > 3 Then
					KiteSiyou3 = 1
				End If
			Next Y


			' Each raised flag shows its own message box, so up to four can appear one after
			' another.
			If KiteSiyou = 1 Then
				MessageBox.Show("床梁・小屋梁の継手・仕口のチェック" & vbCr & vbCr & "１階、Ｘ方向の（２６）必要接合部倍率が、" & vbCr & "３超となり、継手仕口の仕様がありません。" & vbCr & vbCr & "（６）の距離を小さくするか、" & vbCr & "（２３）平均存在床倍率を小さくする。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If

			If KiteSiyou1 = 1 Then
				MessageBox.Show("床梁・小屋梁の継手・仕口のチェック" & vbCr & vbCr & "１階、Ｙ方向の（２６）必要接合部倍率が、" & vbCr & "３超となり、継手仕口の仕様がありません。" & vbCr & vbCr & "（６）の距離を小さくするか、" & vbCr & "（２３）平均存在床倍率を小さくする。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If

			If KiteSiyou2 = 1 Then
				MessageBox.Show("床梁・小屋梁の継手・仕口のチェック" & vbCr & vbCr & "２階、Ｘ方向の（２６）必要接合部倍率が、" & vbCr & "３超となり、継手仕口の仕様がありません。" & vbCr & vbCr & "（６）の距離を小さくするか、" & vbCr & "（２３）平均存在床倍率を小さくする。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If

			If KiteSiyou3 = 1 Then
				MessageBox.Show("床梁・小屋梁の継手・仕口のチェック" & vbCr & vbCr & "２階、Ｙ方向の（２６）必要接合部倍率が、" & vbCr & "３超となり、継手仕口の仕様がありません。" & vbCr & vbCr & "（６）の距離を小さくするか、" & vbCr & "（２３）平均存在床倍率を小さくする。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If


			'----
			'柱梁
			'----
		ElseIf KabeBaiHyoji = 3 Then
			If Me.Radio胴差柱.Checked = False Then Exit Sub
			Me.Text = "胴差と通し柱の接合部チェック"

			Panel1.VerticalScroll.Value = 0

			Panel1.HorizontalScroll.Value = 0

			'表示項目枠の表示
			Call TairyokuHyoIchiran3()

		End If

	End Sub

	Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
		If PictureBox1.Width > Panel1.Width Or PictureBox1.Height > Panel1.Height Then
		End If
	End Sub

	Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
		PictureBox1.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' A drag moves the picture by the mouse offset from DiffPoint, clamped so no gap shows. For
	''' example, with a panel 500 wide and a picture 800 wide, left stays between -300 and 0. An
	''' axis on which the picture fits is pinned at 0.
	''' </summary>
	Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
		If PictureBox1.Width > Panel1.Width Or PictureBox1.Height > Panel1.Height Then
			If IsDragging = True Then
				Dim left, top As Integer
				If PictureBox1.Width > Panel1.Width Then
					left = PictureBox1.Location.X + e.X - DiffPoint.X
					If left > 0 Then
						left = 0
					End If
					If PictureBox1.Width + left < Panel1.Width Then
						left = Panel1.Width - PictureBox1.Width
					End If
				Else
					left = 0
				End If

				If PictureBox1.Height > Panel1.Height Then
					top = PictureBox1.Location.Y + e.Y - DiffPoint.Y
					If top > 0 Then
						top = 0
					End If
					If PictureBox1.Height + top < Panel1.Height Then
						top = Panel1.Height - PictureBox1.Height
					End If
				Else
					top = 0
				End If

				PictureBox1.Location = New Point(left, top)
				' The scroll position is set to the negated offset so the panel's scrollbars match
				' where the picture was dragged.
				If left = 0 And top = 0 Then
					Panel1.AutoScrollPosition = New Point(0, 0)
				ElseIf left = 0 Then
					Panel1.AutoScrollPosition = New Point(0, -top)
				ElseIf top = 0 Then
					Panel1.AutoScrollPosition = New Point(-left, 0)
				Else
					Panel1.AutoScrollPosition = New Point(-left, -top)
				End If

			End If
		End If
	End Sub

	Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
		If PictureBox1.Width > Panel1.Width Or PictureBox1.Height > Panel1.Height Then
			' Only a left-button release ends the drag, and only while the picture is larger than
			' the panel in some direction.
			If e.Button = Windows.Forms.MouseButtons.Left Then
				IsDragging = False
				PictureBox1.Cursor = Cursors.Default
			End If
		End If
	End Sub

	''' <summary>
	''' The HasiraDosasi table and ListBox4 are cleared first, so rows from an earlier call never
	''' survive into this one.
	''' </summary>
	Private Sub 通し柱胴差一覧()
		Dim HENSU As String

		HENSU = ""

		For I = 0 To 50
			For J = 0 To 4
				HasiraDosasi(I, J) = ""
			Next J
		Next I

		Me.ListBox4.Items.Clear()
		HasiraDosasiCount = 0

		If LineCount > 0 Then
			For I = 1 To LineCount
				' Only lines whose type code in column 0 is 8 are listed. Each line is written as
				' X+500000, then 400000-(Y+200000), then the Val of columns 9, 10 and 11, all
				' joined by colons.
				If CadData(I, 0) = 8 Then   '消去されてない
					Me.ListBox4.Items.Add(CadData(I, 2) + 500000 & ":" & 400000 - (CadData(I, 1) + 200000) & ":" & Val(CadData(I, 9)) & ":" & Val(CadData(I, 10)) & ":" & Val(CadData(I, 11)))
				End If
			Next I
		End If

		If ListBox4.Items.Count > 0 Then
			For I = 0 To ListBox4.Items.Count - 1
				' Parsing stops at 51 items because HasiraDosasi only has rows 0–50.
				If I = 51 Then
					Exit For
				End If

				HENSU = ListBox4.Items(I).ToString

				' The offsets are undone here, so columns 0 and 1 get back CadData columns 2 and
				' 1. For example, 1000 and 3000 are stored as 501000:197000 and return as 1000 and
				' 3000. Each step cuts the text after the next colon, leaving the last field whole
				' for column 4.
				HasiraDosasi(I, 0) = CStr(Val(Strings.Left(HENSU, InStr(HENSU, ":") - 1)) - 500000)
				HENSU = Mid(HENSU, (InStr(HENSU, ":") + 1))
				HasiraDosasi(I, 1) = CStr(200000 - Val(Strings.Left(HENSU, InStr(HENSU, ":") - 1)))
				HENSU = Mid(HENSU, (InStr(HENSU, ":") + 1))
				HasiraDosasi(I, 2) = Strings.Left(HENSU, InStr(HENSU, ":") - 1)
				HENSU = Mid(HENSU, (InStr(HENSU, ":") + 1))
				HasiraDosasi(I, 3) = Strings.Left(HENSU, InStr(HENSU, ":") - 1)
				HENSU = Mid(HENSU, (InStr(HENSU, ":") + 1))
				HasiraDosasi(I, 4) = HENSU

			Next I
			' The count is capped at 32, even though up to 51 rows may have been filled above.
			If ListBox4.Items.Count > 32 Then
				HasiraDosasiCount = 32
			Else
				HasiraDosasiCount = ListBox4.Items.Count
			End If
		End If

	End Sub

End Class
