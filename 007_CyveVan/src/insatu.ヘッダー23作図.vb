' Draws the page header onto a print Graphics in millimetres. It draws a version line with an
' optional date, Komoku(0), optional qualification and name lines, and, when enabled, a page
' number either at top right or centred at the bottom. Between these steps it settles PTypeChk in
' one of two ways: from ka5work.DAT plus the running process list when a Ka5HspCk executable sits
' in the startup folder, or else from registry values followed by a PasswordCHK routine. Unless
' PTypeChk ends on one of the accepted values, large silver 体験版 text is stamped down the page,
' Siyoban5 is set to that text and the PrintkakuninChk fields receive fixed values.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Text


Partial Public Class insatu
    Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' g should be the Graphics of the page being printed; its PageUnit is switched to millimetres
	''' here and left that way, so any later drawing on the same g also works in millimetres.
	''' </summary>
	Private Sub ヘッダー23作図(ByVal g As Graphics)
		Dim pen1 As Pen
		Dim sb1 As SolidBrush
		Dim fm1 As Font
		Dim p1 As Single
		Dim pp1 As Single
		Dim pp2 As Single
		' sf is a default StringFormat used only to measure text when centring or right-aligning
		' it.
		Dim sf As StringFormat = New StringFormat
		
		Dim PageSize As SizeF
		Dim Datasyurui As String
		Dim ProcessEX5 As System.Diagnostics.Process
		Dim Datechk1 As Date
		
		'Pen設定	
		pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
		
		'ソリッドブラシ設定
		sb1 = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
		
		'選択されたフォントスタイル	  
		p1 = 9
		fm1 = New Font(InsatuFont, p1, FontStyle.Regular)
		
		' Each call resets these fields to 0 and Siyoban5 to empty, so they keep those values
		' unless a stamping branch below assigns them.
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
		
		g.PageUnit = GraphicsUnit.Millimeter
		
		' The 20 mm left and 15 mm top margins shrink by the printer offset, capped at 5 mm; e.g.
		' PrOffsetX 3 gives PLeft 17, and PrOffsetX 8 gives PLeft 15.
		If PrOffsetX <= 5 Then
			PLeft = 20 - PrOffsetX
		Else
			PLeft = 20 - 5
		End If
		If PrOffsetY <= 5 Then
			PTop = 15 - PrOffsetY
		Else
			PTop = 15 - 5
		End If
		
		' When the page number is centred at the bottom, every header element that uses PLeft
		' moves 4 mm to the left.
		If Check頁印刷中央下.Checked = True Then
			PLeft = PLeft - 4
		End If
		
		' Val returns 0 for an empty or non-numeric DATEprint, so in that case the line carries
		' only the version text.
		If Val(DATEprint) = 0 Then
			W = "/壁Check５ " & VERSION & "/"
		Else
			W = DATEprint & "  /壁Check５ " & VERSION & "/"
		End If
		
		p1 = 8
		fm1 = New Font(InsatuFont, p1, FontStyle.Regular)
		pp1 = PLeft
		' At HeimenBairitu 1.4 every header line sits 5 mm lower than at other scales; e.g. with
		' PTop 11 this line is drawn at 6 mm rather than 1 mm.
		If HeimenBairitu = 1.4 Then
			pp2 = PTop - 5
		Else
			pp2 = PTop - 10
		End If
		g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
		
		W = Komoku(0)
		pp1 = PLeft
		If HeimenBairitu = 1.4 Then
			pp2 = PTop - 2
		Else
			pp2 = PTop - 7
		End If
		g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
		
		
		'資格名印刷
		If SikakuNamePrint = 1 Then
			
			
			' The qualification line takes the first slot below Komoku(0). The name line takes
			' that same slot when there is no qualification, and the slot 3 mm further down when
			' there is one.
			If Komoku(7) <> "" Then
				W = "資格：" & Komoku(7)
				pp1 = PLeft
				If HeimenBairitu = 1.4 Then
					pp2 = PTop + 1
				Else
					pp2 = PTop - 4
				End If
				g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
			End If
			
			If Komoku(4) <> "" Then
				W = "氏名：" & Komoku(4)
				If Komoku(7) <> "" Then
					If HeimenBairitu = 1.4 Then
						pp2 = PTop + 4
					Else
						pp2 = PTop - 1
					End If
				Else
					If HeimenBairitu = 1.4 Then
						pp2 = PTop + 1
					Else
						pp2 = PTop - 4
					End If
				End If
				pp1 = PLeft
				g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
			End If
		End If
		
		
		'USBかどうか判定Ver.4.9.1
		If PTypeChk = 1 Then
			
		ElseIf Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
			' A missing work file leaves PTypeChk at 1. The file is read as three lines: a kind
			' string, USBID, and a date that is converted implicitly under Option Strict Off, so
			' an unparsable date raises an exception.
			If Dir(TempPath & "ka5work.DAT") = "" Then
				PTypeChk = 1
			Else
				fileNO = FreeFile()
				FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
				Datasyurui = LineInput(fileNO)
				USBID = LineInput(fileNO)
				Datechk1 = LineInput(fileNO)
				FileClose(fileNO)
				' The kind string selects which process name must be running, and the first
				' matching process decides. If the file date falls on the same calendar day as
				' Datechk (a day-boundary difference of 0), PTypeChk takes the value for that
				' kind; otherwise Close() is called and PTypeChk keeps its prior value. When no
				' process matches, the code falls through to PTypeChk = 1.
				If Datasyurui = "一般壁量計算" Then
					For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
						If ProcessEX5.ProcessName = "Ka5HspCk1" Then
							If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
								PTypeChk = 2789100
							Else
								Call Close()
							End If
							' The GoTo jumps past the PTypeChk = 1 fallback, so that fallback runs
							' only when no process matched.
							GoTo PROCESS1JOI
						End If
					Next ProcessEX5
					PTypeChk = 1
PROCESS1JOI: 
				ElseIf Datasyurui = "一般壁量計算Pro" Then
					For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
						If ProcessEX5.ProcessName = "Ka5HspCk3" Then
							If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
								PTypeChk = 2789200
							Else
								Call Close()
							End If
							GoTo PROCESS2JOI
						End If
					Next ProcessEX5
					PTypeChk = 1
PROCESS2JOI: 
				ElseIf Datasyurui = "性能表示計算" Then
					For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
						If ProcessEX5.ProcessName = "Ka5HspCk2" Then
							If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
								PTypeChk = 3780268
							Else
								Call Close()
							End If
							GoTo PROCESS3JOI
						End If
					Next ProcessEX5
					PTypeChk = 1
PROCESS3JOI: 
				Else
					PTypeChk = 1
				End If
			End If
		Else
			' The setting is stored as Base64-encoded UTF-8 text and decoded before use;
			' FromBase64String throws FormatException when the stored text is not valid Base64.
			PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
			If PASSWORD1 = "" Then
				Call Close()
			End If
			
			Dim aaa As Byte() = System.Convert.FromBase64String(PASSWORD1)
			PASSWORD1 = System.Text.Encoding.UTF8.GetString(aaa)
			Dim Registkey6 As Microsoft.Win32.RegistryKey
			
			' Time_PASSWORD1(0) concatenates the middle two characters of each 4-character value
			' from Ktsc01 to Ktsc04; values of any other length add nothing, e.g. "A12B" and
			' "C34D" give "1234".
			Time_PASSWORD1(0) = ""
			W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
			If Len(W) = 4 Then
				Time_PASSWORD1(0) = Mid(W, 2, 2)
			End If
			W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
			If Len(W) = 4 Then
				Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
			End If
			W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
			If Len(W) = 4 Then
				Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
			End If
			W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
			If Len(W) = 4 Then
				Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
			End If
			Time_PASSWORD1(3) = ""
			' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
			' current-user key abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with
			' hyphens, e.g. "X-Y-Z". If the key is absent, both stay empty.
			Registkey6 = Registry.CurrentUser
			Registkey6 = Registkey6.OpenSubKey(abhKbPw)
			Time_PASSWORD1(2) = ""
			If (Registkey6 Is Nothing) Then
				GoTo PASSWORD19JOI
			Else
				W = Registkey6.GetValue("ProNo01")
				If Len(W) = 4 Then
					Time_PASSWORD1(3) = Mid(W, 2, 2)
				End If
				W = Registkey6.GetValue("ProNo02")
				If Len(W) = 4 Then
					Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
				End If
				W = Registkey6.GetValue("ProNo03")
				If Len(W) = 4 Then
					Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
				End If
				W = Registkey6.GetValue("ProNo04")
				If Len(W) = 4 Then
					Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
				End If
				Time_PASSWORD1(2) = Registkey6.GetValue("ProNo08")
				W = Registkey6.GetValue("ProNo09")
				Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
				W = Registkey6.GetValue("ProNo10")
				Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
			End If
PASSWORD19JOI: 
			
			' PTypeChk is set to 1 before PasswordCHK19 runs, so on this path only that routine
			' can raise it; if the decoded password is empty, it stays 1.
			PTypeChk = 1
			If PASSWORD1 <> "" Then
				Call PasswordCHK19()
			End If
		End If
		
		
		' 3780268 and 1681963370 pass on their own, while the other four listed values pass only
		' when TaiSinTokyu and TaiHuTokyu are both 1. At scale 1.4, a passing value is checked
		' again before it is trusted.
		If HeimenBairitu = 1.4 Then
			If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
				
				' The same file-and-process or registry check runs again here, so the stamping
				' test below uses a freshly computed PTypeChk rather than the value from the start
				' of the call.
				If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
					If Dir(TempPath & "ka5work.DAT") = "" Then
						PTypeChk = 1
					Else
						fileNO = FreeFile()
						FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
						Datasyurui = LineInput(fileNO)
						USBID = LineInput(fileNO)
						Datechk1 = LineInput(fileNO)
						FileClose(fileNO)
						If Datasyurui = "一般壁量計算" Then
							For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
								If ProcessEX5.ProcessName = "Ka5HspCk1" Then
									If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
										PTypeChk = 2789100
									Else
										Call Close()
									End If
									GoTo PROCESS4JOI
								End If
							Next ProcessEX5
							PTypeChk = 1
PROCESS4JOI: 
						ElseIf Datasyurui = "一般壁量計算Pro" Then
							For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
								If ProcessEX5.ProcessName = "Ka5HspCk3" Then
									If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
										PTypeChk = 2789200
									Else
										Call Close()
									End If
									GoTo PROCESS5JOI
								End If
							Next ProcessEX5
							PTypeChk = 1
PROCESS5JOI: 
						ElseIf Datasyurui = "性能表示計算" Then
							For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
								If ProcessEX5.ProcessName = "Ka5HspCk2" Then
									If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
										PTypeChk = 3780268
									Else
										Call Close()
									End If
									GoTo PROCESS6JOI
								End If
							Next ProcessEX5
							PTypeChk = 1
PROCESS6JOI: 
						Else
							PTypeChk = 1
						End If
					End If
				Else
					' This registry path mirrors the one above but finishes with PasswordCHK20.
					PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
					If PASSWORD1 = "" Then
						Call Close()
					End If
					
					Dim bbb As Byte() = System.Convert.FromBase64String(PASSWORD1)
					PASSWORD1 = System.Text.Encoding.UTF8.GetString(bbb)
					
					Dim Registkey6 As Microsoft.Win32.RegistryKey
					
					Time_PASSWORD1(0) = ""
					W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
					If Len(W) = 4 Then
						Time_PASSWORD1(0) = Mid(W, 2, 2)
					End If
					W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
					If Len(W) = 4 Then
						Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
					End If
					W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
					If Len(W) = 4 Then
						Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
					End If
					W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
					If Len(W) = 4 Then
						Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
					End If
					Time_PASSWORD1(3) = ""
					Registkey6 = Registry.CurrentUser
					Registkey6 = Registkey6.OpenSubKey(abhKbPw)
					Time_PASSWORD1(2) = ""
					If (Registkey6 Is Nothing) Then
						GoTo PASSWORD20JOI
					Else
						W = Registkey6.GetValue("ProNo01")
						If Len(W) = 4 Then
							Time_PASSWORD1(3) = Mid(W, 2, 2)
						End If
						W = Registkey6.GetValue("ProNo02")
						If Len(W) = 4 Then
							Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
						End If
						W = Registkey6.GetValue("ProNo03")
						If Len(W) = 4 Then
							Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
						End If
						W = Registkey6.GetValue("ProNo04")
						If Len(W) = 4 Then
							Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
						End If
						Time_PASSWORD1(2) = Registkey6.GetValue("ProNo08")
						W = Registkey6.GetValue("ProNo09")
						Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
						W = Registkey6.GetValue("ProNo10")
						Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
					End If
PASSWORD20JOI: 
					
					PTypeChk = 1
					If PASSWORD1 <> "" Then
						Call PasswordCHK20()
					End If
				End If
				
				' The same test is applied to the recomputed PTypeChk; when it passes, nothing is
				' stamped and the reset values from the top of the method remain.
				If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
					
					
				Else
					
					' 72-pt bold text is centred on x = 105 mm at five heights from PTop+40 to
					' PTop+240, spaced 50 mm apart. Each copy is centred using its measured size;
					' e.g. a measured width of 50 mm gives x = 80.
					p1 = 72
					fm1 = New Font("ＭＳ ゴシック", p1, FontStyle.Bold)
					
					W = "体験版"
					PageSize = g.MeasureString(W, fm1, 5000, sf)
					pp1 = 105 - PageSize.Width / 2
					pp2 = PTop + 40 - PageSize.Height / 2
					g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
					
					
					pp1 = 105 - PageSize.Width / 2
					pp2 = PTop + 90 - PageSize.Height / 2
					g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
					
					Siyoban5 = W
					pp1 = 105 - PageSize.Width / 2
					pp2 = PTop + 140 - PageSize.Height / 2
					g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
					pp1 = 105 - PageSize.Width / 2
					pp2 = PTop + 190 - PageSize.Height / 2
					g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
					pp1 = 105 - PageSize.Width / 2
					pp2 = PTop + 240 - PageSize.Height / 2
					g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
					
					
					' These fixed values replace the zeros set at the top whenever the text is
					' stamped; readers of these fields can therefore tell whether this page was
					' stamped.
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
				
				
				' At scale 1.4 with a failing PTypeChk there is no second check; a doubled string
				' is centred on x = 205 mm instead of 105, spanning the wider layout.
				p1 = 72
				fm1 = New Font("ＭＳ ゴシック", p1, FontStyle.Bold)
				W = "体験版　　　体験版"
				PageSize = g.MeasureString(W, fm1, 5000, sf)
				pp1 = 205 - PageSize.Width / 2
				pp2 = PTop + 40 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 205 - PageSize.Width / 2
				pp2 = PTop + 90 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 205 - PageSize.Width / 2
				pp2 = PTop + 140 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 205 - PageSize.Width / 2
				pp2 = PTop + 190 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				
				Siyoban5 = W
				pp1 = 205 - PageSize.Width / 2
				pp2 = PTop + 240 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				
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
			
			If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
				If Dir(TempPath & "ka5work.DAT") = "" Then
					PTypeChk = 1
				Else
					fileNO = FreeFile()
					FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
					Datasyurui = LineInput(fileNO)
					USBID = LineInput(fileNO)
					Datechk1 = LineInput(fileNO)
					FileClose(fileNO)
					If Datasyurui = "一般壁量計算" Then
						For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
							If ProcessEX5.ProcessName = "Ka5HspCk1" Then
								If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
									PTypeChk = 2789100
								Else
									Call Close()
								End If
								GoTo PROCESS7JOI
							End If
						Next ProcessEX5
						PTypeChk = 1
PROCESS7JOI: 
					ElseIf Datasyurui = "一般壁量計算Pro" Then
						For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
							If ProcessEX5.ProcessName = "Ka5HspCk3" Then
								If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
									PTypeChk = 2789200
								Else
									Call Close()
								End If
								GoTo PROCESS8JOI
							End If
						Next ProcessEX5
						PTypeChk = 1
PROCESS8JOI: 
					ElseIf Datasyurui = "性能表示計算" Then
						For Each ProcessEX5 In System.Diagnostics.Process.GetProcesses
							If ProcessEX5.ProcessName = "Ka5HspCk2" Then
								If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
									PTypeChk = 3780268
								Else
									Call Close()
								End If
								GoTo PROCESS9JOI
							End If
						Next ProcessEX5
						PTypeChk = 1
PROCESS9JOI: 
					Else
						PTypeChk = 1
					End If
				End If
			Else
				PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
				If PASSWORD1 = "" Then
					Call Close()
				End If
				
				Dim ccc As Byte() = System.Convert.FromBase64String(PASSWORD1)
				PASSWORD1 = System.Text.Encoding.UTF8.GetString(ccc)
				
				Dim Registkey6 As Microsoft.Win32.RegistryKey
				
				Time_PASSWORD1(0) = ""
				W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
				If Len(W) = 4 Then
					Time_PASSWORD1(0) = Mid(W, 2, 2)
				End If
				W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
				If Len(W) = 4 Then
					Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				End If
				W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
				If Len(W) = 4 Then
					Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				End If
				W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
				If Len(W) = 4 Then
					Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
				End If
				Time_PASSWORD1(3) = ""
				Registkey6 = Registry.CurrentUser
				Registkey6 = Registkey6.OpenSubKey(abhKbPw)
				Time_PASSWORD1(2) = ""
				If (Registkey6 Is Nothing) Then
					GoTo PASSWORD21JOI
				Else
					W = Registkey6.GetValue("ProNo01")
					If Len(W) = 4 Then
						Time_PASSWORD1(3) = Mid(W, 2, 2)
					End If
					W = Registkey6.GetValue("ProNo02")
					If Len(W) = 4 Then
						Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
					End If
					W = Registkey6.GetValue("ProNo03")
					If Len(W) = 4 Then
						Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
					End If
					W = Registkey6.GetValue("ProNo04")
					If Len(W) = 4 Then
						Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
					End If
					Time_PASSWORD1(2) = Registkey6.GetValue("ProNo08")
					W = Registkey6.GetValue("ProNo09")
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
					W = Registkey6.GetValue("ProNo10")
					Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
				End If
PASSWORD21JOI: 
				
				PTypeChk = 1
				If PASSWORD1 <> "" Then
					Call PasswordCHK21()
				End If
			End If
			
			' The recomputed PTypeChk is tested once more; only when it fails are the text and the
			' field values applied.
			If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
				
				
			Else
				
				p1 = 72
				fm1 = New Font("ＭＳ ゴシック", p1, FontStyle.Bold)
				
				W = "体験版"
				PageSize = g.MeasureString(W, fm1, 5000, sf)
				pp1 = 105 - PageSize.Width / 2
				pp2 = PTop + 40 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				
				Siyoban5 = W
				pp1 = 105 - PageSize.Width / 2
				pp2 = PTop + 90 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 105 - PageSize.Width / 2
				pp2 = PTop + 140 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 105 - PageSize.Width / 2
				pp2 = PTop + 190 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				pp1 = 105 - PageSize.Width / 2
				pp2 = PTop + 240 - PageSize.Height / 2
				g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
				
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
			
			p1 = 72
			fm1 = New Font("ＭＳ ゴシック", p1, FontStyle.Bold)
			
			W = "体験版"
			PageSize = g.MeasureString(W, fm1, 5000, sf)
			pp1 = 105 - PageSize.Width / 2
			pp2 = PTop + 40 - PageSize.Height / 2
			g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
			pp1 = 105 - PageSize.Width / 2
			pp2 = PTop + 90 - PageSize.Height / 2
			g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
			pp1 = 105 - PageSize.Width / 2
			pp2 = PTop + 140 - PageSize.Height / 2
			g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
			
			Siyoban5 = W
			pp1 = 105 - PageSize.Width / 2
			pp2 = PTop + 190 - PageSize.Height / 2
			g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
			pp1 = 105 - PageSize.Width / 2
			pp2 = PTop + 240 - PageSize.Height / 2
			g.DrawString(W, fm1, Brushes.Silver, pp1, pp2)
			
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
		
		'印刷されるページ数を取得 
		p1 = 10.5
		' The page number uses a 10.5-pt font, larger than the 8-pt header lines.
		fm1 = New Font(InsatuFont, p1, FontStyle.Regular)
		If Checkページ印刷.Checked = True Then
			' For print kinds 31, 32 and 33 with their view checked, a positive PageKiroku entry
			' larger than PrintMaisu becomes the number, and PrintMaisu jumps to it; kind 32 uses
			' PageKiroku(30)+1. Both kind-32 branches give the same result whichever way 金物一覧表 is
			' set.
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
			' PrintMaisu advances after the label is built, so each call with page numbering on
			' uses up one number; with numbering off it does not advance at all.
			PrintMaisu = PrintMaisu + 1
			
			' In centred mode the label becomes "- n -" and is centred on PLeft+90 at scale 1 or
			' PLeft+180 otherwise, with its bottom edge at PTop+275.
			If Check頁印刷中央下.Checked = True Then
				W = W & " -"
				PageSize = g.MeasureString(W, fm1, 1000, sf)
				If HeimenBairitu = 1 Then
					pp1 = PLeft + 90 - PageSize.Width / 2
				Else
					pp1 = PLeft + 180 - PageSize.Width / 2
				End If
				pp2 = PTop + 275 - PageSize.Height
				g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
			Else
				
				' Otherwise the label is right-aligned so that it ends at PLeft+175 at scale 1 or
				' PLeft+385 otherwise, with its top at PTop-10, the same height as the version
				' line at other scales.
				PageSize = g.MeasureString(W, fm1, 1000, sf)
				If HeimenBairitu = 1 Then
					pp1 = PLeft + 175 - PageSize.Width
				Else
					pp1 = PLeft + 385 - PageSize.Width
				End If
				pp2 = PTop - 10
				g.DrawString(W, fm1, Brushes.Black, pp1, pp2)
			End If
		End If
		
	End Sub
	
End Class
