Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '**** 斜め軸位置タイトル作成
    Private Sub 斜め軸位置タイトル作成(ByVal g As Graphics)
        ' ChkYMD takes the date on the third line of the work file, and a gap of one day or more
        ' from Datechk closes the form.
        Dim ChkYMD As Date
        Dim RecData As String

        ' This 9-point font is never drawn with; it is disposed and replaced by a 12-point font
        ' before the title is measured.
        Dim Fnt_Regular_12 As New Font(InsatuFont, 9, FontStyle.Regular)
        Dim sf_f As New StringFormat      '文字列の表示形式指定用
        Dim p As Process

        'プロテクト
        If PTypeChk <> 1 Then


            '実行形式チェック
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                '前回の使用日時チェック
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    '無料体験版　実行形式起動チェック
                    fileNO = FreeFile()
                    ' The work file is read as three lines in a fixed order: a product name, a
                    ' value kept in USBID, and a date that CDate must be able to parse.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    RecData = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ChkYMD = CDate(LineInput(fileNO))

                    FileClose(fileNO)

                    ' Each product name is paired with one checker process name. If that process
                    ' is running and the stored date is within a day of Datechk, PTypeChk gets
                    ' that product's code; if the date is older, the form is closed.
                    If RecData = "一般壁量計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, ChkYMD)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The GoTo jumps past the fallback below, so a matched process
                                ' keeps the code it just set.
                                GoTo LOOPEND1
                            End If
                        Next
                        ' This is reached only when no running process matched the expected name.
                        PTypeChk = 1
LOOPEND1:
                    ElseIf RecData = "一般壁量計算Pro" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ChkYMD)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo LOOPEND2
                            End If
                        Next
                        PTypeChk = 1
LOOPEND2:
                    ElseIf RecData = "性能表示計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ChkYMD)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo LOOPEND3
                            End If
                        Next
                        PTypeChk = 1
LOOPEND3:
                    Else
                        ' An unrecognised product name is treated the same as a missing process.
                        PTypeChk = 1
                    End If
                Else
                    ' A missing work file also sets 1, which leads to Close at the final check.
                    PTypeChk = 1
                End If

            Else

                ' When no checker executable sits beside the application, the stored setting is
                ' used instead. An empty value closes the form; otherwise it is Base64-decoded and
                ' read as UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim temp() As Byte
                temp = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(temp)

                ' Time_PASSWORD1(0) joins the middle two characters of each 4-character setting
                ' from Ktsc01 to Ktsc04. A setting of any other length adds nothing, so four valid
                ' settings give 8 characters.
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

                '生産プロテクト
                Time_PASSWORD1(3) = ""
                ' Despite its name, hklm starts at the current-user hive. If the subkey is
                ' missing, slots 2 and 3 stay empty.
                Dim hklm As Microsoft.Win32.RegistryKey = _
                                                        Microsoft.Win32.Registry.CurrentUser
                hklm = hklm.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If hklm Is Nothing Then
                    '　レジストリが存在しない場合の処理
                Else
                    ' Slot 3 is built the same way as slot 0, from ProNo01 to ProNo04.
                    W = hklm.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Slot 2 joins ProNo08, ProNo09 and ProNo10 with hyphens, for example "A-B-C".
                    Time_PASSWORD1(2) = hklm.GetValue("ProNo08")
                    W = hklm.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = hklm.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk starts at 1 here and stays 1 unless PasswordCHK13 changes it, so a
                ' value left at 1 closes the form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK13()
                End If
                If PTypeChk = 1 Then
                    Close()
                End If
            End If

            ' Both branches meet here, and a PTypeChk of 1 from either one closes the form.
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        '## Print文字作成
        Fnt_Regular_12.Dispose()
        Fnt_Regular_12 = New Font(InsatuFont, 12, FontStyle.Regular)
        W = "斜 め 通 表 示"
        Dim size As SizeF
        Dim X1, Y1 As Single

        'Font・StringFormat・DrawingSize(ｶｽﾀﾑでｻｲｽﾞ指定したい時)を代入することでそのサイズが返る。

        size = g.MeasureString(W, Fnt_Regular_12, 1000, sf_f)
        ' The title is centred in a 170-wide band starting at PLeft. For example, a text width of
        ' 70 gives X1 = PLeft + 50.
        X1 = PLeft + ((170 - size.Width) / 2)
        Y1 = PTop + 2     '下線とタイトル(図名)の微妙なバランスでｵﾌｾｯﾄ
        g.DrawString(W, Fnt_Regular_12, Brushes.Black, X1, Y1)
        ' The font and format are disposed after drawing because this method created them.
        Fnt_Regular_12.Dispose()
        sf_f.Dispose()
    End Sub
End Class
