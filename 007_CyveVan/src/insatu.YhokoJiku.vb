Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gate on PTypeChk, skipped when it is already 1. If any of the three Ka5HspCk executables
    ''' sits beside the program, the product code comes from ka5work.DAT and the matching running
    ''' process. Otherwise it comes from the stored password checked by PasswordCHK17. In every
    ''' branch a PTypeChk still equal to 1 at the end reaches Me.Close().
    ''' </summary>
    Private Sub YhokoJiku()
        Dim V1Name As String = ""
        Dim V2Name As String = ""

        '**************************************************************************
        '       y軸を8m以上の場合の表示設定
        '**************************************************************************
        Dim L As Integer
        Dim K As Integer
        Dim TmpP As Integer
        Dim U1 As Object
        Dim FileDate As Date
        Dim Encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim base64 As Byte()
        Dim regKey As Microsoft.Win32.RegistryKey
        '******************************************************************************
        '   ＰＣ設定時間起動時刻処理ＳＴＡＲＴ
        '******************************************************************************
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe") <> "" Then
                ' A missing work file leaves PTypeChk at 1, which the close at the end of the gate
                ' acts on.
                If Dir(TempPath & "ka5work" & ".DAT") = "" Then
                    PTypeChk = 1
                Else
                    ' The work file is read as exactly three lines in this order: product name,
                    ' USB ID, then a date that must convert to Date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work" & ".DAT", OpenMode.Input)
                    V1Name = LineInput(fileNO)
                    USBID = LineInput(fileNO)       'ＵＳＢのＩＤを読み込む
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)
                    Select Case V1Name
                        '  *** プロダクトＩＤ１-0001は一般壁量計算(2789100)　：--注意以降前から無料です。
                        Case "一般壁量計算"
                            '                ＶＳＳ情報取得
                            Dim p1 As Process
                            ' Exit Select leaves the loop and the Select together, so the fallback
                            ' PTypeChk = 1 after Next runs only when no process of that name is
                            ' found.
                            For Each p1 In System.Diagnostics.Process.GetProcesses
                                If p1.ProcessName = "Ka5HspCk1" Then
                                    ' DateDiff with "d" counts day boundaries, so an absolute
                                    ' value below 1 means FileDate falls on the same calendar day
                                    ' as Datechk. Any other day, earlier or later, closes the
                                    ' form.
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit Select
                                    Else
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        '  *** プロダクトＩＤ１-0001は一般壁量計算Pro用(2789200)　：--注意以降前から無料です。
                        Case "一般壁量計算Pro"
                            '                ＶＳＳ情報取得
                            Dim P11 As Process
                            For Each P11 In System.Diagnostics.Process.GetProcesses
                                If P11.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit Select
                                    Else
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        '  *** プロダクトＩＤ２-0003は性能表示計算(3780268)　：--注意以降前から無料です。
                        Case "性能表示計算"
                            '                ＶＳＳ情報取得
                            Dim p2 As Process
                            For Each p2 In System.Diagnostics.Process.GetProcesses
                                If p2.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit Select
                                    Else
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Case Else
                            PTypeChk = 1
                    End Select
                End If
            Else
                ' The setting is Base64 text decoded as UTF-8; an empty setting closes the form,
                ' and text that is not Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                base64 = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.GetString(base64)
                Time_PASSWORD1(0) = ""
                ' Each Ktsc setting adds only its 2nd and 3rd characters, and only when it is
                ' exactly 4 characters long. For example "a12b" adds "12", while a missing or
                ' longer value adds nothing, so the result can be 0 to 8 characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                '   Registry      PASSのグループのデータ（Stingで書き込み)
                Time_PASSWORD1(3) = ""
                ' When the subkey is absent, Time_PASSWORD1(2) and (3) stay empty and only
                ' Time_PASSWORD1(0) carries registry data into the check.
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    ' ProNo01–04 follow the same 4-character, middle-two rule as the Ktsc
                    ' settings.
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    ' ProNo08, ProNo09 and ProNo10 are joined with "-" separators, so three values
                    ' a, b and c give "a-b-c".
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is preset to 1, so only PasswordCHK17 can raise it. A blank password
                ' skips the check and the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK17()
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            If PTypeChk = 1 Then Me.Close()
        End If
        '*************************************************************************************
        '　ＦＬＧ設定時刻起動処理終了
        '*************************************************************************************
        JikuHyoji = 2
        ' XTori becomes the smallest column-9 position among SinData rows with column 0 = 1 and
        ' column 7 = 2, or stays 0 if there are none. For example, positions 5, 3 and 8 give 3.
        XTori = 0
        For L = 1 To SinCount
            If SinData(L, 0) = 1 And SinData(L, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(L, 9)
                ElseIf XTori > SinData(L, 9) Then
                    XTori = SinData(L, 9)
                End If
            End If
        Next

        ' Each pass handles one such position, in ascending order from XTori up to XSinCount, and
        ' merges its results into row TmpP of SetugoKekka1/2 and Hyo3Kekka1/2.
        Do
            ' Both KenkokuSetugo tables are zeroed at the start of every pass, so no value from
            ' the previous position can win the maximum comparisons below.
            For L = 0 To 53
                For K = 0 To 26
                    KenkokuSetugo1(L, K) = 0
                    KenkokuSetugo2(L, K) = 0
                Next
            Next

            WidthSantei()

            '   壁位置仮決定終了

            SetugouKeisanY()

            SetugouKeisan2()
            ' At most 50 rows are scanned, and row data starts at index 2. TmpP is the row whose
            ' column-1 label, read from its 2nd character, equals XTori, so "A12" matches 12. With
            ' no match, TmpP keeps its earlier value, which is 0 on the first pass.
            If ListBox1.Items.Count > 50 Then
                U1 = 50
            Else
                U1 = ListBox1.Items.Count
            End If
            For L = 0 To U1 - 1
                If XTori = Val(Mid(SetugoKekka1(L + 2, 1), 2)) Then TmpP = L + 2 : Exit For
            Next
            If ListBox2.Items.Count > 50 Then
                U1 = 50
            Else
                U1 = ListBox2.Items.Count
            End If


            ' For each column L, every candidate K with the same name in column 1 and the text 有
            ' in column 15 competes. The cell keeps the largest value seen across candidates and
            ' passes, and an empty or zero cell is always overwritten.
            For L = 0 To U1 - 1
                For K = 0 To U1 - 1
                    V1Name = ""
                    ' Val returns 0 for non-numeric text, so column 15 is copied only when it is
                    ' text, which lets the 有 test below match.
                    If Val(KenkokuSetugo1(K + 1, 15)) = 0 Then
                        V1Name = KenkokuSetugo1(K + 1, 15)
                    End If
                    V2Name = ""
                    If Val(KenkokuSetugo2(K + 1, 15)) = 0 Then
                        V2Name = KenkokuSetugo2(K + 1, 15)
                    End If

                    If SetugoKekka1(0, L + 2) = KenkokuSetugo1(K + 1, 1) And V1Name = "有" Then
                        ' Side 1 uses column 11 with label column 13, unless column 23 is
                        ' non-zero; then it uses column 23 with label column 26.
                        If Val(KenkokuSetugo1(K + 1, 23)) = 0 Then
                            If Val(SetugoKekka1(TmpP, L + 2)) = 0 Or Val(SetugoKekka1(TmpP, L + 2)) < Val(KenkokuSetugo1(K + 1, 11)) Then
                                SetugoKekka1(TmpP, L + 2) = KenkokuSetugo1(K + 1, 11)
                                ' NchiNyuroku1 and KanaNyuroku1 are indexed one lower in both
                                ' dimensions than SetugoKekka1. When the chosen value is still
                                ' below a positive entered value, the label becomes "@" plus the
                                ' entered kana. Example: chosen 3.0 with entered 4.0 gives "@" &
                                ' kana.
                                If Val(SetugoKekka1(TmpP, L + 2)) < Val(NchiNyuroku1(TmpP - 1, L + 1)) And Val(NchiNyuroku1(TmpP - 1, L + 1)) > 0 Then
                                    Hyo3Kekka1(TmpP, L + 2) = "@" & KanaNyuroku1(TmpP - 1, L + 1)
                                Else
                                    Hyo3Kekka1(TmpP, L + 2) = KenkokuSetugo1(K + 1, 13)
                                End If
                            End If
                        Else
                            If Val(SetugoKekka1(TmpP, L + 2)) = 0 Or Val(SetugoKekka1(TmpP, L + 2)) < Val(KenkokuSetugo1(K + 1, 23)) Then
                                SetugoKekka1(TmpP, L + 2) = KenkokuSetugo1(K + 1, 23)
                                If Val(SetugoKekka1(TmpP, L + 2)) < Val(NchiNyuroku1(TmpP - 1, L + 1)) And Val(NchiNyuroku1(TmpP - 1, L + 1)) > 0 Then
                                    Hyo3Kekka1(TmpP, L + 2) = "@" & KanaNyuroku1(TmpP - 1, L + 1)
                                Else
                                    Hyo3Kekka1(TmpP, L + 2) = KenkokuSetugo1(K + 1, 26)
                                End If
                            End If

                        End If
                    End If
                    ' Side 2 follows the same rule using only column 10 with label column 13; it
                    ' has no column-23 alternative.
                    If SetugoKekka2(0, L + 2) = KenkokuSetugo2(K + 1, 1) And V2Name = "有" Then
                        If Val(SetugoKekka2(TmpP, L + 2)) = 0 Or Val(SetugoKekka2(TmpP, L + 2)) < Val(KenkokuSetugo2(K + 1, 10)) Then
                            SetugoKekka2(TmpP, L + 2) = KenkokuSetugo2(K + 1, 10)
                            If Val(SetugoKekka2(TmpP, L + 2)) < Val(NchiNyuroku2(TmpP - 1, L + 1)) And Val(NchiNyuroku2(TmpP - 1, L + 1)) > 0 Then
                                Hyo3Kekka2(TmpP, L + 2) = "@" & KanaNyuroku2(TmpP - 1, L + 1)
                            Else
                                Hyo3Kekka2(TmpP, L + 2) = KenkokuSetugo2(K + 1, 13)
                            End If
                        End If
                    End If
                Next

            Next

            ' Once XTori reaches XSinCount the loop ends. Otherwise the next larger qualifying
            ' position is searched one step at a time. Example: positions 3 and 5 with XSinCount 6
            ' run passes at 3 and 5, then find none at 6 and exit.
            If Not (XTori < XSinCount) Then Exit Do
            For K = 1 To XSinCount - XTori
                For L = 1 To SinCount
                    If SinData(L, 0) = 1 And SinData(L, 7) = 2 And XTori + K = SinData(L, 9) Then
                        XTori = SinData(L, 9)
                        Continue Do
                    End If
                Next
            Next
            Exit Do
        Loop
        '       入室チェック用に正面、背面のmod壁は　変数NchiNyuroku　にセットしてある

        For L = 1 To 52
            For K = 1 To 52
                ' The side-1 label is replaced with the side-2 label only where both sides are
                ' non-zero and side 1 is smaller than side 2's result or its entered value. A
                ' positive side-1 entered value must itself be below one of those two.
                If (Val(SetugoKekka1(L, K)) <> 0) And (Val(SetugoKekka2(L, K)) <> 0) _
                 And ((Val(SetugoKekka1(L, K)) < Val(SetugoKekka2(L, K))) _
                 Or (Val(SetugoKekka1(L, K)) < Val(NchiNyuroku2(L - 1, K - 1)))) Then
                    If Val(NchiNyuroku1(L - 1, K - 1)) > 0 Then
                        If (Val(NchiNyuroku1(L - 1, K - 1)) < Val(SetugoKekka2(L, K))) Or _
                            ((Val(NchiNyuroku1(L - 1, K - 1)) < Val(NchiNyuroku2(L - 1, K - 1)))) Then
                            If Hyo3Kekka1(L, K) <> Hyo3Kekka2(L, K) Then
                                W = Hyo3Kekka2(L, K)
                                ' Any "@" prefix is dropped before "*" is added. Example: side 1
                                ' at 2 and side 2 at 3 labelled "@b", with no side-1 entry, gives
                                ' "*b".
                                If Strings.Left(W, 1) = "@" Then W = Mid(W, 2)
                                Hyo3Kekka1(L, K) = "*" & W
                            End If
                        End If
                    Else
                        If Hyo3Kekka1(L, K) <> Hyo3Kekka2(L, K) Then
                            W = Hyo3Kekka2(L, K)
                            If Strings.Left(W, 1) = "@" Then W = Mid(W, 2)
                            Hyo3Kekka1(L, K) = "*" & W
                        End If
                    End If
                End If
            Next
        Next

        ' With no diagonal lines, cells marked "*" lose their side-1 value and keep only the
        ' label.
        If NanameSinCount = 0 Then
            For L = 1 To 52
                For K = 1 To 52
                    If Strings.Left(Hyo3Kekka1(L, K), 1) = "*" Then SetugoKekka1(L, K) = ""
                Next
            Next
        End If



    End Sub
End Class
