' Handles the main form's close request: after a Yes/No confirmation it saves reading records,
' clears temporary CAD data and updates a shared instance-count file in TempPath. When this is the
' last counted instance, it goes on to remove the helper work file, stop a running helper process,
' store window geometry, drive paths and child-form settings into KankyoSettei, write that array
' to the settings file and delete the autosave file. Other instances only decrement the count and
' jump to M2F4. Every confirmed close then shuts any open child forms, and a No answer cancels the
' close.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the closing handler rewrites 壁環境設定.dat from KankyoSettei; otherwise the collected
    ''' settings are not written to that file.
    ''' </summary>
    Private KankyoDataChk As Boolean

    ''' <summary>
    ''' Both counters are read from ka5KidoPCdai.DAT while closing; KidoPCdai is compared with one
    ''' and decremented, and KidoPCdaiTotalNo is written back unchanged.
    ''' </summary>
    Private KidoPCdai As Integer                                 '起動数
    Private KidoPCdaiTotalNo As Integer                          '累計起動台数 

    Private Sub maincad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ii As Integer = 0

        Dim procc As Process
        Dim fname As String = ""
        Dim fgroup As String = ""
        Dim fpass As String = ""

        ' Button2 makes No the default answer, so pressing Enter does not close the program.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            GamenHyojiChk = True

            ' Reading records are saved only when KOJIFOLDACount is positive.
            If KOJIFOLDACount > 0 Then

                読込記録保存()

            End If

            TempCad削除()


            ' The counter file holds two lines, the running count and then the total; if the file
            ' is missing, this instance is treated as the only one.
            If Dir(TempPath & "ka5KidoPCdai.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5KidoPCdai.DAT", OpenMode.Input)
                KidoPCdai = LineInput(fileNO)
                KidoPCdaiTotalNo = LineInput(fileNO)
                FileClose(fileNO)
            Else
                KidoPCdai = 1
            End If
            ' With a count of one, the counter file is deleted and the full cleanup below runs.
            If KidoPCdai = 1 Then                      '自分自身が最後の起動 ?
                If Dir(TempPath & "ka5KidoPCdai.DAT") <> "" Then
                    ' Both branches delete the file; HozonHenkoChk2 only selects between
                    ' System.IO.File.Delete and the VB Kill statement, here and in each later
                    ' deletion.
                    If HozonHenkoChk2 Then
                        System.IO.File.Delete(TempPath & "ka5KidoPCdai.DAT")

                    Else
                        Kill(TempPath & "ka5KidoPCdai.DAT")

                    End If
                End If
            Else                                        '自分自身が最後の起動じゃない場合 
                ' Example: a stored count of 3 is rewritten as 2 with the total unchanged. The
                ' jump to M2F4 then skips the helper shutdown, settings save and autosave
                ' deletion, leaving them to the last instance.
                KidoPCdai = KidoPCdai - 1               '自分自身をマイナス 
                fileNO = FreeFile()

                FileOpen(fileNO, TempPath & "ka5KidoPCdai.DAT", OpenMode.Output)

                PrintLine(fileNO, KidoPCdai)
                PrintLine(fileNO, KidoPCdaiTotalNo)

                FileClose(fileNO)

                GoTo M2F4
            End If

            ' Each helper executable found beside the program causes removal of ka5work.DAT and a
            ' kill of its first running process. Killing Ka5HspCk2 or Ka5HspCk3 jumps to M2F3, so
            ' helpers checked later are skipped, while a helper that is installed but not running
            ' lets the next check proceed.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "") Then            '平行複写を使ったか？

                If Dir(TempPath & "ka5work.DAT") <> "" Then                                 'ka5work.DATがある？
                    If HozonHenkoChk2 Then
                        System.IO.File.Delete(TempPath & "ka5work.DAT")

                    Else
                        Kill(TempPath & "ka5work.DAT")

                    End If

                End If
                For Each procc In Process.GetProcesses                                  '報告書印刷が起動中なら 
                    If procc.ProcessName = "Ka5HspCk2" Then
                        procc.Kill()                                               '終了する 
                        GoTo M2F3
                    End If
                Next
            End If
            If (Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then                     '作業中のka5work.DATがある？
                    If HozonHenkoChk2 Then
                        System.IO.File.Delete(TempPath & "ka5work.DAT")
                    Else
                        Kill(TempPath & "ka5work.DAT")

                    End If
                End If
                For Each procc In Process.GetProcesses              '復数面図面サインインが起動中なら
                    If procc.ProcessName = "Ka5HspCk3" Then
                        procc.Kill()                           '起動中なら停止
                        GoTo M2F3
                    End If
                Next
            End If

            If (Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "") Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then                     '作業中のka5work.DATがある？
                    If HozonHenkoChk2 Then
                        System.IO.File.Delete(TempPath & "ka5work.DAT")
                    Else
                        Kill(TempPath & "ka5work.DAT")
                    End If
                End If
                ' Only the first process with this name is killed; after Exit For, execution
                ' reaches M2F3 because it follows directly.
                For Each procc In Process.GetProcesses              '壁倍率確認表がいりなら 
                    If procc.ProcessName = "Ka5HspCk1" Then
                        procc.Kill()                       '終了する 
                        Exit For
                    End If
                Next
            End If

M2F3:
            ' Geometry is captured only for a normal window. Minimized skips the whole block, and
            ' a maximized state stores only KankyoSettei(4), leaving the previous position and
            ' size in place.
            If Me.WindowState <> FormWindowState.Minimized Then    '### 970207 アイコン化された場合以外 
                KankyoSettei(4) = WindowState                           'ウインドウの状態 
                If KankyoSettei(4) = "0" Then       '### 970207 アイコン化されている場合は上下位置を更新しない 
                    KankyoSettei(0) = Me.Left                       'ウインドウ左上位置
                    KankyoSettei(1) = Me.Top                               'ウインドウ左上位置
                    KankyoSettei(2) = Me.Width                         'ウインドウＸ幅
                    KankyoSettei(3) = Me.Height                       'ウインドウＹ幅
                    ' Width and height are also written to the per-user settings store under
                    ' application CyveVan, section User, with keys Width and .Height.
                    Call SaveSetting("CyveVan", "User", "Width", KankyoSettei(2))
                    Call SaveSetting("CyveVan", "User", ".Height", KankyoSettei(3))
                End If
            End If

            KankyoSettei(45) = DATADRIVE
            KankyoSettei(46) = DXFDRIVE
            KankyoSettei(47) = TaihiDRIVE
            KankyoSettei(48) = K2DATADRIVE
            KankyoSettei(49) = WallstatDRIVE

            ' Child-form settings are packed two per row from index 420, and row 10 is skipped.
            ' Rows 0-9 land at 420+2*row and rows 11-18 at 418+2*row; for example,
            ' KoFormSettei(15, 1) goes to 449.
            KankyoSettei(420) = KoFormSettei(0, 0)
            KankyoSettei(421) = KoFormSettei(0, 1)
            KankyoSettei(422) = KoFormSettei(1, 0)
            KankyoSettei(423) = KoFormSettei(1, 1)
            KankyoSettei(424) = KoFormSettei(2, 0)
            KankyoSettei(425) = KoFormSettei(2, 1)
            KankyoSettei(426) = KoFormSettei(3, 0)
            KankyoSettei(427) = KoFormSettei(3, 1)
            KankyoSettei(428) = KoFormSettei(4, 0)
            KankyoSettei(429) = KoFormSettei(4, 1)
            KankyoSettei(430) = KoFormSettei(5, 0)
            KankyoSettei(431) = KoFormSettei(5, 1)
            KankyoSettei(432) = KoFormSettei(6, 0)
            KankyoSettei(433) = KoFormSettei(6, 1)
            KankyoSettei(434) = KoFormSettei(7, 0)
            KankyoSettei(435) = KoFormSettei(7, 1)
            KankyoSettei(436) = KoFormSettei(8, 0)
            KankyoSettei(437) = KoFormSettei(8, 1)
            KankyoSettei(438) = KoFormSettei(9, 0)
            KankyoSettei(439) = KoFormSettei(9, 1)
            KankyoSettei(440) = KoFormSettei(11, 0)
            KankyoSettei(441) = KoFormSettei(11, 1)
            KankyoSettei(442) = KoFormSettei(12, 0)
            KankyoSettei(443) = KoFormSettei(12, 1)
            KankyoSettei(444) = KoFormSettei(13, 0)
            KankyoSettei(445) = KoFormSettei(13, 1)
            KankyoSettei(446) = KoFormSettei(14, 0)
            KankyoSettei(447) = KoFormSettei(14, 1)
            KankyoSettei(448) = KoFormSettei(15, 0)
            KankyoSettei(449) = KoFormSettei(15, 1)
            KankyoSettei(450) = KoFormSettei(16, 0)
            KankyoSettei(451) = KoFormSettei(16, 1)
            KankyoSettei(452) = KoFormSettei(17, 0)
            KankyoSettei(453) = KoFormSettei(17, 1)
            KankyoSettei(454) = KoFormSettei(18, 0)
            KankyoSettei(455) = KoFormSettei(18, 1)

            ' The old file is deleted first because Binary mode does not truncate, so a shorter
            ' write could leave stale trailing bytes; FilePut then writes the entire KankyoSettei
            ' array.
            If KankyoDataChk = True Then
                fname = KihonFolder & "\壁環境設定.dat"
                fgroup = Dir(fname)
                If fgroup <> "" Then
                    If HozonHenkoChk2 Then
                        System.IO.File.Delete(fname)
                    Else
                        Kill(fname)
                    End If
                End If
                fileNO = FreeFile()
                FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
                FilePut(fileNO, KankyoSettei)
                FileClose(fileNO)
            End If

            ''自動保存処理

            fname = KihonFolder & "\" & "AUTOSAVE.kkbn"
            ' The autosave file is deleted on a confirmed exit by the last instance; other
            ' instances jump past this step.
            fgroup = Dir(fname)
            If fgroup <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(fname)
                Else
                    Kill(fname)
                End If
            End If

M2F4:
            ' Every confirmed close reaches this point, and each child form is closed only if its
            ' flag shows it open.
            If SankoFormChk = True Then
                SankozuSansyo.Close()
            End If
            If ZokuseiHensyuFormChk = True Then
                zokuseihensyu.Close()
            End If
            If KeisanKekkaFormChk = True Then
                keisan_kekka.Close()
            End If
            If KankyoFormChk = True Then
                kankyo.Close()
            End If
            If InsatuFormChk = True Then
                insatu.Close()
            End If
            If HeikoHukusyaChk Then
                OffsetBord.Close()
            End If
            If SekeiFormChk = True Then
                sekeisya.Close()
            End If
            If SetugoKekkaFormChk Then
                SetugoKekka.Close()
            End If
            If ZokuseiHensyu1FormChk Then
                zokuseihensyu1.Close()
            End If
            If HAYAIMONOGATI Then
                ' Dir needs the Hidden attribute to find this file. Attributes are reset to normal
                ' before deleting so that a read-only flag cannot make File.Delete fail.
                fpass = Dir(KanriPCname, FileAttribute.Hidden)
                If fpass <> "" Then
                    SetAttr(KanriPCname, vbNormal)
                    System.IO.File.Delete(KanriPCname)
                End If
            End If
        Else
            ' Answering No keeps the form open.
            e.Cancel = True
        End If

    End Sub

End Class
