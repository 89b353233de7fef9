' Fills the through-pillar and floor-beam table used for printing, after a gate that decides
' whether the form may stay open. The gate has two paths. If a companion checker executable sits
' beside the program, a three-line work file and the running process list decide the result.
' Otherwise registry values are gathered into Time_PASSWORD1 and PasswordCHK22 is called. Either
' way, PTypeChk left at 1 closes the form. The table is then built from CadData rows of type 8,
' passed as text through ListBox4 and parsed back into HasiraDosasi.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 通し柱胴差一覧()
        'CADデータの一覧を配列からリストボックスへ移す

        Dim jbn As String
        Dim koshin1 As Date
        Dim applistp As System.Diagnostics.Process

        ' A value of 1 on entry skips every check and jumps straight to building the list.
        If PTypeChk = 1 Then GoTo nextx


        If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

            ' The work file must hold three lines in order: a product label, the USB ID and a
            ' date; CDate throws if the third line is not a date.
            If Dir(TempPath & "ka5work.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                '
                jbn = LineInput(fileNO)
                USBID = LineInput(fileNO)
                koshin1 = CDate(LineInput(fileNO))
                FileClose(fileNO)

                'アプリチェック
                If jbn = "一般壁量計算" Then
                    For Each applistp In System.Diagnostics.Process.GetProcesses()
                        If applistp.ProcessName = "Ka5HspCk1" Then
                            '起動中かつ同じアプリの場合
                            If System.Math.Abs(DateDiff("d", Datechk, koshin1)) < 1 Then
                                PTypeChk = 2789100
                                GoTo nextx
                            Else
                                Me.Close()
                                GoTo nextx
                            End If
                        End If
                    Next applistp
                    ' Reached only when no process with the matching name was found; 1 makes the
                    ' form close at the end of the gate.
                    PTypeChk = 1
                Else

                    '一般壁量計算Pro
                    'Ka5hspCk3.exe
                    If jbn = "一般壁量計算Pro" Then
                        For Each applistp In System.Diagnostics.Process.GetProcesses()
                            If applistp.ProcessName = "Ka5HspCk3" Then
                                '起動中かつ同じアプリの場合
                                If System.Math.Abs(DateDiff("d", Datechk, koshin1)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo nextx
                                Else
                                    Me.Close()
                                    GoTo nextx
                                End If
                            End If
                        Next applistp
                        PTypeChk = 1
                    Else
                        '性能表示計価法
                        If jbn = "性能表示計算" Then
                            For Each applistp In System.Diagnostics.Process.GetProcesses()
                                If applistp.ProcessName = "Ka5HspCk2" Then
                                    '起動中かつ同じアプリの場合
                                    If System.Math.Abs(DateDiff("d", Datechk, koshin1)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo nextx
                                    Else
                                        Me.Close()
                                        GoTo nextx
                                    End If
                                End If
                            Next applistp
                            PTypeChk = 1
                        Else
                            ' An unrecognised label in the work file is handled the same as a
                            ' missing checker process.
                            PTypeChk = 1
                        End If
                    End If
                End If
            Else
                PTypeChk = 1
            End If
        Else

            'ここにパスワードチェックを入れる
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 = "" Then
                Me.Close()
            End If

            ' The stored setting is Base64 of UTF-8 text, so it is decoded back to a string before
            ' comparison.
            Dim bPassword() As Byte = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bPassword)
            Time_PASSWORD1(0) = ""
            W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
            ' Each of the four settings contributes characters 2–3, and only when it is exactly
            ' four characters long, so slot 0 ends up with 0 to 8 characters.
            If Len(W) = 4 Then
                Time_PASSWORD1(0) = Mid(W, 2, 2)
            End If
            W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
            If Len(W) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
            End If
            W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
            If Len(W) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
            End If
            W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
            If Len(W) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
            End If

            Time_PASSWORD1(3) = ""
            Dim userKey As RegistryKey = Registry.CurrentUser
            ' OpenSubKey returns Nothing when the key is absent; slots 2 and 3 then stay empty.
            userKey = userKey.OpenSubKey(abhKbPw)
            Time_PASSWORD1(2) = ""

            If userKey Is Nothing Then
            Else
                W = CStr(userKey.GetValue("ProNo01"))
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = CStr(userKey.GetValue("ProNo02"))
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = CStr(userKey.GetValue("ProNo03"))
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = CStr(userKey.GetValue("ProNo04"))
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If

                Time_PASSWORD1(2) = CStr(userKey.GetValue("ProNo08"))
                W = CStr(userKey.GetValue("ProNo09"))
                ' Slot 2 becomes three values joined by hyphens, e.g. "A-B-C", even if some are
                ' empty.
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                W = CStr(userKey.GetValue("ProNo10"))
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
            End If

            ' Reset to 1 so that only PasswordCHK22 can change the result; if it is still 1
            ' afterwards, the form closes.
            PTypeChk = 1
            If PASSWORD1 <> "" Then
                PasswordCHK22()
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If
        If PTypeChk = 1 Then
            Me.Close()
        End If
nextx:
        Dim iy, jy As Integer

        ' Clears all 51×5 slots so rows from an earlier call do not survive.
        For iy = 0 To 50
            For jy = 0 To 4
                HasiraDosasi(iy, jy) = ""
            Next jy
        Next iy
        '通し柱の位置・種類出力用配列
        ListBox4.Items.Clear()
        HasiraDosasiCount = 0
        '1996.07.04
        If LineCount > 0 Then
            For iy = 1 To LineCount
                If CadData(iy, 0) = 8 Then
                    ' Each item has five colon-separated fields, with offsets applied to the
                    ' coordinates. For example, with CadData(iy,2)=1000 and CadData(iy,1)=3000,
                    ' the item starts "501000:197000:".
                    ListBox4.Items.Add(CadData(iy, 2) + 500000 & ":" & 400000 - (CadData(iy, 1) + 200000) & ":" & Val(CadData(iy, 9)) & ":" & Val(CadData(iy, 10)) & ":" & Val(CadData(iy, 11)))
                End If
            Next iy
        End If
        If ListBox4.Items.Count > 0 Then
            For iy = 0 To ListBox4.Items.Count - 1
                ' The array holds rows 0 to 50, so at most 51 items are copied.
                If iy = 51 Then Exit For
                W = ListBox4.Items(iy).ToString
                ' Undoes the offsets. 501000−500000 gives back 1000 and 200000−197000 gives back
                ' 3000, so slots 0 and 1 equal CadData columns 2 and 1. Every item has the colons
                ' InStr needs because it was built above.
                HasiraDosasi(iy, 0) = Val(Strings.Left(W, InStr(W, ":") - 1)) - 500000
                W = Mid(W, InStr(W, ":") + 1)
                HasiraDosasi(iy, 1) = 200000 - Val(Strings.Left(W, InStr(W, ":") - 1))
                W = Mid(W, InStr(W, ":") + 1)
                ' Fields three to five stay as the text of their Val results.
                HasiraDosasi(iy, 2) = Strings.Left(W, InStr(W, ":") - 1)
                W = Mid(W, InStr(W, ":") + 1)
                HasiraDosasi(iy, 3) = Strings.Left(W, InStr(W, ":") - 1)
                W = Mid(W, InStr(W, ":") + 1)
                HasiraDosasi(iy, 4) = W
            Next iy
            ' Up to 51 rows may be filled, but the reported count stops at 32.
            If ListBox4.Items.Count > 32 Then
                HasiraDosasiCount = 32
            Else
                HasiraDosasiCount = ListBox4.Items.Count
            End If
        End If

    End Sub
End Class
