' Draws the header of a printed page in millimetre units: a date and version caption, the first
' item text and an optional qualification and name line. It then decides whether to lay large
' silver trial-version text across the page, and finally prints a page number. The deciding state
' is the shared field PTypeChk, which is either re-derived from a work file plus running companion
' processes, or from registry values followed by PasswordCHK26, 27 or 28. Only certain PTypeChk
' values (some also needing TaiSinTokyu and TaiHuTokyu equal to 1) leave the page unmarked. The
' PrintkakuninChk fields, Siyoban5 and the page counter PrintMaisu are updated as side effects, so
' calls must follow page print order.
Option Strict Off
Option Explicit On
Imports System.Text
Imports Microsoft.Win32

Partial Public Class insatu
	Inherits System.Windows.Forms.Form

#Region "印刷_サブルーチン"
	''' <summary>
	''' g must be the page Graphics; PageUnit is switched to millimetres, so every XX, YY, PLeft and
	''' PTop below is in mm from the printable origin.
	''' </summary>
	Private Sub ヘッダー16作図(ByVal g As System.Drawing.Graphics)
		'-------------------------------------------------------------------------------
		'   印刷画面左上情報の作図  Ver0.0.1         ('13/11/29)
		'-------------------------------------------------------------------------------
		Dim P As System.Drawing.Pen
		Dim br As System.Drawing.SolidBrush
		Dim Font1 As System.Drawing.Font
		Dim FontSize1 As Single
		'-----------------------------------------------------------------------------------------
		'   図面印刷描画オブジェクト作成
		'-----------------------------------------------------------------------------------------
		P = New System.Drawing.Pen((System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))))
		br = New System.Drawing.SolidBrush((System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))))
		FontSize1 = 9          '文字サイズ１
		Font1 = New System.Drawing.Font(Module1.InsatuFont, FontSize1, System.Drawing.FontStyle.Regular)
		Dim sTarget As String
		Dim k As System.Diagnostics.Process
		Dim Datechk0 As Date          '計算時間の取得
		Dim w1 As System.Drawing.SizeF    '文字列サイズ取得変数
		Dim XX As Single              '文字ポイントX座標
		Dim YY As Single              '文字ポイントY座標
		Dim rkey As Microsoft.Win32.RegistryKey                         'V22.06.22
		Dim strFormat As New System.Drawing.StringFormat()              'V22.06.22
		' The ten check fields and Siyoban5 are reset on every call so that a page without the
		' trial overlay ends with them at 0 and empty; only the overlay branches below set them
		' again.
		PrintkakuninChk1 = 0
		PrintkakuninChk2 = 0
		PrintkakuninChk3 = 0
		PrintkakuninChk4 = 0
		PrintkakuninChk5 = 0
		PrintkakuninChk6 = 0
		PrintkakuninChk7 = 0
		PrintkakuninChk8 = 0
		PrintkakuninChk9 = 0
		PrintkakuninChk0 = 0
		Siyoban5 = ""
		'-----------------------------------------------------------------------------------------
		'   表題印刷
		'-----------------------------------------------------------------------------------------
		g.PageUnit = Drawing.GraphicsUnit.Millimeter
		' With PrOffsetX = 3, PLeft = 20 - 3 = 17; any offset above 5 uses a fixed 15 instead of
		' subtracting. PTop follows the same rule with 15 and a fixed 10.
		If PrOffsetX <= 5 Then
			PLeft = 20 - PrOffsetX
		Else
			PLeft = 15
		End If
		If PrOffsetY <= 5 Then
			PTop = 15 - PrOffsetY
		Else
			PTop = 10
		End If
		' Centred-bottom page numbering shifts the whole header 4 mm left; PLeft is also the
		' reference for the page number placed at the end of this method.
		If Check頁印刷中央下.Checked = True Then
			PLeft = PLeft - 4
		End If
		' When Val of DATEprint is 0, the date prefix is omitted and the caption holds only the
		' version text between slashes.
		If Val(DATEprint) = 0 Then
			W = "/壁Check５ " & VERSION & "/"
		Else
			W = DATEprint & "  /壁Check５ " & VERSION & "/"
		End If
		' The header lines use 8pt; the 9pt font made above is disposed before being replaced so
		' it is not leaked.
		FontSize1 = 8
		Font1.Dispose()
		Font1 = New System.Drawing.Font(InsatuFont, FontSize1, System.Drawing.FontStyle.Regular)
		XX = PLeft
		' HeimenBairitu = 1.4 puts the header 5 mm lower than other scales (caption at PTop-5
		' instead of PTop-10); each later line sits 3 mm below the previous one in both layouts.
		If HeimenBairitu = 1.4 Then
			YY = PTop - 5
		Else
			YY = PTop - 10
		End If
		g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)                                    'V18.01.06
		' Komoku(0) is drawn on the second line whether or not it is empty.
		W = Komoku(0)
		XX = PLeft
		If HeimenBairitu = 1.4 Then
			YY = PTop - 2
		Else
			YY = PTop - 7
		End If
		g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)                                    'V18.01.06
		' Qualification and name are printed only when SikakuNamePrint is 1, and each line is
		' skipped when its text is empty.
		If SikakuNamePrint = 1 Then
			If Komoku(7) <> "" Then
				W = "資格：" & Komoku(7)
				XX = PLeft
				If HeimenBairitu = 1.4 Then
					YY = PTop + 1
				Else
					YY = PTop - 4
				End If
				g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)
			End If
			If Komoku(4) <> "" Then
				W = "氏名：" & Komoku(4)
				' The name moves up into the qualification's slot when no qualification line was
				' drawn, so no gap appears; at scale 1.4 it lands at PTop+1 instead of PTop+4.
				If Komoku(7) <> "" Then
					If HeimenBairitu = 1.4 Then
						YY = PTop + 4
					Else
						YY = PTop - 1
					End If
				Else
					If HeimenBairitu = 1.4 Then
						YY = PTop + 1
					Else
						YY = PTop - 4
					End If
				End If
				XX = PLeft
				g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)
			End If
		End If

		' When PTypeChk is already 1, this first derivation is skipped and the value is used as it
		' stands in the scale checks below.
		If PTypeChk <> 1 Then
			' If any of the three companion executables is in the startup folder, the state comes
			' from the work file in TempPath; otherwise it comes from registry values.
			If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
				' A missing work file sets PTypeChk to 1.
				If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
					fileNO = FreeFile()
					' The work file is read as three lines in order: a target label, a value
					' stored into USBID, and a date converted into Datechk0 (implicit conversion
					' is allowed by Option Strict Off).
					FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
					sTarget = LineInput(fileNO)
					USBID = LineInput(fileNO)
					Datechk0 = LineInput(fileNO)
					' FileClose takes a ParamArray of Integer, hence the one-element array holding
					' the file number.
					Dim iRetMe(0) As Integer
					iRetMe(0) = fileNO
					FileClose(iRetMe)
					' The target label selects which companion process name must be running; any
					' other label sets PTypeChk to 1.
					If sTarget = "一般壁量計算" Then
						' The search stops at the first process with the matching name: when the
						' work file date and Datechk are less than one day apart in either
						' direction, PTypeChk gets the value for that target, otherwise Me.Close
						' is called. When no such process exists, the loop runs out and PTypeChk
						' becomes 1.
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk1" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 2789100
									GoTo ProcChkEnd1
								End If
								Me.Close()
								GoTo ProcChkEnd1
							End If
						Next k
						PTypeChk = 1
' Jumping here skips the fallback assignment of 1, so the value set inside the loop survives.
ProcChkEnd1:
					ElseIf sTarget = "一般壁量計算Pro" Then
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk3" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 2789200
									GoTo ProcChkEnd2
								End If
								Me.Close()
								GoTo ProcChkEnd2
							End If
						Next k
						PTypeChk = 1
ProcChkEnd2:
					ElseIf sTarget = "性能表示計算" Then
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk2" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 3780268
									GoTo ProcChkEnd3
								End If
								Me.Close()
								GoTo ProcChkEnd3
							End If
						Next k
						PTypeChk = 1
ProcChkEnd3:
					Else
						PTypeChk = 1
					End If
				Else
					PTypeChk = 1
				End If
			Else
				' Registry path: the stored value is read with an empty default, then
				' Base64-decoded and turned back into text as UTF-8.
				PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
				If PASSWORD1 = "" Then
					Me.Close()
				End If
				Dim bytDeCode() As Byte
				bytDeCode = System.Convert.FromBase64String(PASSWORD1)
				PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeCode)
				Time_PASSWORD1(0) = ""

				' Each of the four settings contributes only its middle two characters, and only
				' when it is exactly four characters long; values "A12B" and "C34D" give "1234",
				' and a value of any other length is skipped, shortening the result.
				W = GetSetting("CyveVan", "Settei", "Ktsc01")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc02")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc03")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc04")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

				Time_PASSWORD1(3) = ""                                              'V22.06.22
				' OpenSubKey opens the key read-only and returns Nothing when it is absent, which
				' leaves Time_PASSWORD1(2) and (3) empty.
				rkey = Microsoft.Win32.Registry.CurrentUser                         'V22.06.22
				rkey = rkey.OpenSubKey(abhKbPw)                                     'V22.06.22
				Time_PASSWORD1(2) = ""                                              'V22.06.22
				If rkey Is Nothing Then                                             'V22.06.22
				Else                                                                'V22.06.22
					' The same four-character, middle-two rule builds Time_PASSWORD1(3) from
					' ProNo01 to ProNo04.
					W = rkey.GetValue("ProNo01")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)             'V22.06.22
					W = rkey.GetValue("ProNo02")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					W = rkey.GetValue("ProNo03")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					W = rkey.GetValue("ProNo04")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					' Slot 2 joins three values with hyphens, so "A", "B" and "C" give "A-B-C"; a
					' missing value leaves an empty segment between the hyphens.
					Time_PASSWORD1(2) = rkey.GetValue("ProNo08")                    'V22.06.22
					W = rkey.GetValue("ProNo09")                                    'V22.06.22
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
					W = rkey.GetValue("ProNo10")                                    'V22.06.22
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
				End If                                                              'V22.06.22

				' PTypeChk is preset to 1 and stays 1 unless PasswordCHK26 changes it; that
				' routine runs only when a decoded value exists.
				PTypeChk = 1
				If PASSWORD1 <> "" Then
					PasswordCHK26()
				End If
			End If
		End If

		' At scale 1.4 the state is re-derived only when it already qualifies (the PasswordCHK27
		' variant on the registry path); a non-qualifying state goes straight to the wide double
		' watermark.
		If HeimenBairitu = 1.4 Then
			' The qualifying test is PTypeChk equal to 3780268 or 1681963370, or one of four other
			' values with TaiSinTokyu and TaiHuTokyu both 1. The same expression appears four
			' times in this method, and editing one copy without the others makes the branches
			' disagree.
			If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
				' This repeats the derivation above step for step; only the registry path's final
				' call differs.
				If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then         'V22.12.01
					If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
						fileNO = FreeFile()
						FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
						sTarget = LineInput(fileNO)
						USBID = LineInput(fileNO)
						Datechk0 = LineInput(fileNO)
						Dim iRetMe(0) As Integer
						iRetMe(0) = fileNO
						FileClose(iRetMe)
						If sTarget = "一般壁量計算" Then
							For Each k In System.Diagnostics.Process.GetProcesses
								If k.ProcessName = "Ka5HspCk1" Then
									If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
										PTypeChk = 2789100
										GoTo ProcChkEnd4
									End If
									Me.Close()
									GoTo ProcChkEnd4
								End If
							Next k
							PTypeChk = 1
ProcChkEnd4:
						ElseIf sTarget = "一般壁量計算Pro" Then
							For Each k In System.Diagnostics.Process.GetProcesses
								If k.ProcessName = "Ka5HspCk3" Then
									If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
										PTypeChk = 2789200
										GoTo ProcChkEnd5
									End If
									Me.Close()
									GoTo ProcChkEnd5
								End If
							Next k
							PTypeChk = 1
ProcChkEnd5:
						ElseIf sTarget = "性能表示計算" Then
							For Each k In System.Diagnostics.Process.GetProcesses
								If k.ProcessName = "Ka5HspCk2" Then
									If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
										PTypeChk = 3780268
										GoTo ProcChkEnd6
									End If
									Me.Close()
									GoTo ProcChkEnd6
								End If
							Next k
							PTypeChk = 1
ProcChkEnd6:
						Else
							PTypeChk = 1
						End If
					Else
						PTypeChk = 1
					End If
				Else
					PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
					If PASSWORD1 = "" Then
						Me.Close()
					End If

					Dim bytDeCode() As Byte
					bytDeCode = System.Convert.FromBase64String(PASSWORD1)
					PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeCode)
					Time_PASSWORD1(0) = ""

					W = GetSetting("CyveVan", "Settei", "Ktsc01")
					If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
					W = GetSetting("CyveVan", "Settei", "Ktsc02")
					If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
					W = GetSetting("CyveVan", "Settei", "Ktsc03")
					If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
					W = GetSetting("CyveVan", "Settei", "Ktsc04")
					If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

					Time_PASSWORD1(3) = ""                                              'V22.06.22
					rkey = Microsoft.Win32.Registry.CurrentUser                         'V22.06.22
					rkey = rkey.OpenSubKey(abhKbPw)                                     'V22.06.22
					Time_PASSWORD1(2) = ""                                              'V22.06.22
					If rkey Is Nothing Then                                             'V22.06.22
					Else                                                                'V22.06.22
						W = rkey.GetValue("ProNo01")                                    'V22.06.22
						If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)             'V22.06.22
						W = rkey.GetValue("ProNo02")                                    'V22.06.22
						If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
						W = rkey.GetValue("ProNo03")                                    'V22.06.22
						If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
						W = rkey.GetValue("ProNo04")                                    'V22.06.22
						If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
						Time_PASSWORD1(2) = rkey.GetValue("ProNo08")                    'V22.06.22
						W = rkey.GetValue("ProNo09")                                    'V22.06.22
						Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
						W = rkey.GetValue("ProNo10")                                    'V22.06.22
						Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
					End If                                                              'V22.06.22

					PTypeChk = 1
					If PASSWORD1 <> "" Then
						PasswordCHK27()
					End If
				End If

				' After re-deriving, the same test decides again; the empty Then branch means a
				' qualifying state leaves the page unmarked.
				If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
				Else
					' The 72pt bold text is measured once and drawn five times, centred on x = 105
					' mm and on PTop+40, +90, +140, +190 and +240, 50 mm apart; a 60 mm wide
					' string gives XX = 105 - 30 = 75.
					FontSize1 = 72
					Font1.Dispose()
					Font1 = New System.Drawing.Font("ＭＳ ゴシック", FontSize1, System.Drawing.FontStyle.Bold)
					W = "体験版"
					w1 = g.MeasureString(W, Font1, 5000, strFormat)
					XX = 105 - w1.Width / 2
					YY = PTop + 40 - w1.Height / 2
					g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
					XX = 105 - w1.Width / 2
					YY = PTop + 90 - w1.Height / 2
					g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
					' Siyoban5 records the overlay text; where it is set among the five draws
					' makes no difference to the outcome.
					Siyoban5 = W
					XX = 105 - w1.Width / 2
					YY = PTop + 140 - w1.Height / 2
					g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
					XX = 105 - w1.Width / 2
					YY = PTop + 190 - w1.Height / 2
					g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
					XX = 105 - w1.Width / 2
					YY = PTop + 240 - w1.Height / 2
					g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
					'-------------------------------------------------V23.09.13
					PrintkakuninChk5 = 12
					' These fixed nonzero values are written only when the overlay is drawn; with
					' the reset at the top of the method, they record whether this page carried
					' it.
					PrintkakuninChk3 = 47
					PrintkakuninChk6 = 63
					PrintkakuninChk4 = 88
					PrintkakuninChk9 = 42
					PrintkakuninChk0 = 64
					PrintkakuninChk2 = 35
					PrintkakuninChk7 = 57
					PrintkakuninChk8 = 19
					PrintkakuninChk1 = 98
				End If
			Else
				' A non-qualifying state at scale 1.4 draws the text twice per line, separated by
				' full-width spaces, centred on x = 205 mm instead of 105, matching the wider
				' layout.
				FontSize1 = 72
				Font1.Dispose()
				Font1 = New System.Drawing.Font("ＭＳ ゴシック", FontSize1, System.Drawing.FontStyle.Bold)
				W = "体験版　　　体験版"
				w1 = g.MeasureString(W, Font1, 5000, strFormat)
				XX = 205 - w1.Width / 2
				YY = PTop + 40 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 205 - w1.Width / 2
				YY = PTop + 90 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 205 - w1.Width / 2
				YY = PTop + 140 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 205 - w1.Width / 2
				YY = PTop + 190 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				Siyoban5 = W
				XX = 205 - w1.Width / 2
				YY = PTop + 240 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				'-------------------------------------------------V23.09.13
				PrintkakuninChk5 = 12
				PrintkakuninChk3 = 47
				PrintkakuninChk6 = 63
				PrintkakuninChk4 = 88
				PrintkakuninChk9 = 42
				PrintkakuninChk0 = 64
				PrintkakuninChk2 = 35
				PrintkakuninChk7 = 57
				PrintkakuninChk8 = 19
				PrintkakuninChk1 = 98
			End If
		ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
			If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then             'V22.12.01
				If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
					fileNO = FreeFile()
					FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
					sTarget = LineInput(fileNO)
					USBID = LineInput(fileNO)
					Datechk0 = LineInput(fileNO)
					Dim iRetMe(0) As Integer
					iRetMe(0) = fileNO
					FileClose(iRetMe)
					If sTarget = "一般壁量計算" Then
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk1" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 2789100
									GoTo ProcChkEnd7
								End If
								Me.Close()
								GoTo ProcChkEnd7
							End If
						Next k
						PTypeChk = 1
ProcChkEnd7:
					ElseIf sTarget = "一般壁量計算Pro" Then
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk3" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 2789200
									GoTo ProcChkEnd8
								End If
								Me.Close()
								GoTo ProcChkEnd8
							End If
						Next k
						PTypeChk = 1
ProcChkEnd8:
					ElseIf sTarget = "性能表示計算" Then
						For Each k In System.Diagnostics.Process.GetProcesses
							If k.ProcessName = "Ka5HspCk2" Then
								If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk0)) < 1 Then
									PTypeChk = 3780268
									GoTo ProcChkEnd9
								End If
								Me.Close()
								GoTo ProcChkEnd9
							End If
						Next k
						PTypeChk = 1
ProcChkEnd9:
					Else
						PTypeChk = 1
					End If
				Else
					PTypeChk = 1
				End If
			Else
				PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
				If PASSWORD1 = "" Then
					Me.Close()
				End If

				Dim bytDeCode() As Byte
				bytDeCode = System.Convert.FromBase64String(PASSWORD1)
				PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeCode)
				Time_PASSWORD1(0) = ""

				W = GetSetting("CyveVan", "Settei", "Ktsc01")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc02")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc03")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				W = GetSetting("CyveVan", "Settei", "Ktsc04")
				If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

				Time_PASSWORD1(3) = ""                                              'V22.06.22
				rkey = Microsoft.Win32.Registry.CurrentUser                         'V22.06.22
				rkey = rkey.OpenSubKey(abhKbPw)                                     'V22.06.22
				Time_PASSWORD1(2) = ""                                              'V22.06.22
				If rkey Is Nothing Then                                             'V22.06.22
				Else                                                                'V22.06.22
					W = rkey.GetValue("ProNo01")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)             'V22.06.22
					W = rkey.GetValue("ProNo02")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					W = rkey.GetValue("ProNo03")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					W = rkey.GetValue("ProNo04")                                    'V22.06.22
					If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) 'V22.06.22
					Time_PASSWORD1(2) = rkey.GetValue("ProNo08")                    'V22.06.22
					W = rkey.GetValue("ProNo09")                                    'V22.06.22
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
					W = rkey.GetValue("ProNo10")                                    'V22.06.22
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W                 'V22.06.22
				End If                                                              'V22.06.22

				PTypeChk = 1
				If PASSWORD1 <> "" Then
					PasswordCHK28()
				End If
			End If

			' A state that no longer qualifies after re-deriving gets the single-width overlay at
			' x = 105 mm, with the check fields set as in the other overlay branches.
			If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
			Else
				FontSize1 = 72
				Font1.Dispose()
				Font1 = New System.Drawing.Font("ＭＳ ゴシック", FontSize1, System.Drawing.FontStyle.Bold)
				W = "体験版"
				w1 = g.MeasureString(W, Font1, 5000, strFormat)
				XX = 105 - w1.Width / 2
				YY = PTop + 40 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				Siyoban5 = W
				XX = 105 - w1.Width / 2
				YY = PTop + 90 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 105 - w1.Width / 2
				YY = PTop + 140 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 105 - w1.Width / 2
				YY = PTop + 190 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				XX = 105 - w1.Width / 2
				YY = PTop + 240 - w1.Height / 2
				g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
				'-------------------------------------------------V23.09.13
				PrintkakuninChk5 = 12
				PrintkakuninChk3 = 47
				PrintkakuninChk6 = 63
				PrintkakuninChk4 = 88
				PrintkakuninChk9 = 42
				PrintkakuninChk0 = 64
				PrintkakuninChk2 = 35
				PrintkakuninChk7 = 57
				PrintkakuninChk8 = 19
				PrintkakuninChk1 = 98
			End If
		Else
			' A state that did not qualify at the outset draws the overlay without re-deriving
			' anything.
			FontSize1 = 72
			Font1.Dispose()
			Font1 = New System.Drawing.Font("ＭＳ ゴシック", FontSize1, System.Drawing.FontStyle.Bold)
			W = "体験版"
			w1 = g.MeasureString(W, Font1, 5000, strFormat)
			XX = 105 - w1.Width / 2
			YY = PTop + 40 - w1.Height / 2
			g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
			XX = 105 - w1.Width / 2
			YY = PTop + 90 - w1.Height / 2
			g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
			XX = 105 - w1.Width / 2
			YY = PTop + 140 - w1.Height / 2
			g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
			Siyoban5 = W
			XX = 105 - w1.Width / 2
			YY = PTop + 190 - w1.Height / 2
			g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
			XX = 105 - w1.Width / 2
			YY = PTop + 240 - w1.Height / 2
			g.DrawString(W, Font1, System.Drawing.Brushes.Silver, XX, YY)                            'V18.01.06
			'-------------------------------------------------V23.09.13
			PrintkakuninChk5 = 12
			PrintkakuninChk3 = 47
			PrintkakuninChk6 = 63
			PrintkakuninChk4 = 88
			PrintkakuninChk9 = 42
			PrintkakuninChk0 = 64
			PrintkakuninChk2 = 35
			PrintkakuninChk7 = 57
			PrintkakuninChk8 = 19
			PrintkakuninChk1 = 98
		End If

		'ページ番号
		FontSize1 = 10.5
		' The page number uses 10.5pt in the configured print font.
		Font1.Dispose()
		Font1 = New System.Drawing.Font(InsatuFont, FontSize1, System.Drawing.FontStyle.Regular)
		' When the current print item (INSATUNO 31, 32 or 33) has a recorded page in PageKiroku
		' ahead of the counter, the counter jumps to it; PageKiroku(1) = 5 with PrintMaisu = 3
		' prints "- 5", and the increment below leaves PrintMaisu at 6.
		If Checkページ印刷.Checked = True Then
			If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
				W = "- " & PageKiroku(1)
				PrintMaisu = PageKiroku(1)
			ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
				W = "- " & PageKiroku(30) + 1
				PrintMaisu = PageKiroku(30) + 1
			ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
				W = "- " & PageKiroku(30) + 1
				PrintMaisu = PageKiroku(30) + 1
			ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
				W = "- " & PageKiroku(9)
				PrintMaisu = PageKiroku(9)
			ElseIf Check表紙.Checked = True Then
				W = "- " & PrintMaisu
			ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
				W = "- " & PrintMaisu
			Else
				W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
			End If
			' The counter advances exactly once per call while numbering is on, so skipping or
			' repeating a call shifts every later page number.
			PrintMaisu = PrintMaisu + 1
			' The centred style appends " -" and centres the number on PLeft+90 at scale 1
			' (PLeft+180 otherwise), with its bottom at PTop+275. The corner style right-aligns it
			' at PLeft+175 or PLeft+385 on the caption's top line.
			If Check頁印刷中央下.Checked = True Then
				W = W + " -"
				w1 = g.MeasureString(W, Font1, 1000, strFormat)
				If HeimenBairitu = 1 Then
					XX = PLeft + 90 - w1.Width / 2
				Else
					XX = PLeft + 180 - w1.Width / 2
				End If
				YY = PTop + 275 - w1.Height                                        'V22.09.07
				g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)
			Else
				w1 = g.MeasureString(W, Font1, 1000, strFormat)
				If HeimenBairitu = 1 Then
					XX = PLeft + 175 - w1.Width
				Else
					XX = PLeft + 385 - w1.Width
				End If
				YY = PTop - 10
				g.DrawString(W, Font1, System.Drawing.Brushes.Black, XX, YY)                            'V18.01.06
			End If
		End If
		' The pen, brush and final font are disposed here; every earlier font was disposed before
		' being replaced.
		P.Dispose()
		br.Dispose()
		Font1.Dispose()
	End Sub

#End Region

End Class
