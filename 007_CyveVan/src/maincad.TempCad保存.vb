' Saves the area array or the drawing array to a numbered undo file in the temp folder, and
' handles several buttons on the main CAD form. One button opens a panel that turns off the menus
' and input controls. In that panel, a toggle flips DFRenkabe, and its label text tracks
' Miman900Chk. A back button turns the menus and controls on again. Other buttons recolour every
' grid line in one step through column 7 of SinData, or show a fixed explanation. A final routine
' clears CadData rows above the floor count and then redraws the screen.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '基準モジュール、フォーム

    Private Sub TempCad保存()
        ' MensekiData is written only when WorkSentakuSyile is 12, WorkStyle is 110 and HojoHensyu
        ' is 0. Every other combination writes CadData instead. In both cases KidoPCdaiTotalNo
        ' picks the file suffix, and a value outside 1 to 10 matches no branch, so nothing is
        ' saved.
        If WorkSentakuSyile = 12 And WorkStyle = 110 And HojoHensyu = 0 Then
            ' For example, KidoPCdaiTotalNo = 3 writes TempPath & "KMensekiDataUndo3.DAT". Each
            ' slot number has its own file name, so a save for one slot never replaces another
            ' slot's file.
            If KidoPCdaiTotalNo = 1 Then
                ' The old file is deleted first because opening in Binary mode does not truncate
                ' an existing file. Without the delete, a smaller array would leave stale bytes
                ' from the previous snapshot after the new data.
                If Dir(TempPath & "KMensekiDataUndo1.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo1.DAT")
                End If
                ' fileNO is a shared field that is overwritten on every save. FreeFile gives a
                ' number not already open, so this save cannot collide with a file held open
                ' elsewhere.
                fileNO = FreeFile()
                ' The array is written as raw binary. Whatever reads it back must use an array of
                ' the same element type and dimensions to recover the values.
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo1.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                ' FileClose takes a list of file numbers, so a one-element array closes just the
                ' file opened above.
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 2 Then
                If Dir(TempPath & "KMensekiDataUndo2.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo2.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo2.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 3 Then
                If Dir(TempPath & "KMensekiDataUndo3.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo3.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo3.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 4 Then
                If Dir(TempPath & "KMensekiDataUndo4.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo4.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo4.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 5 Then
                If Dir(TempPath & "KMensekiDataUndo5.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo5.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo5.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 6 Then
                If Dir(TempPath & "KMensekiDataUndo6.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo6.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo6.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 7 Then
                If Dir(TempPath & "KMensekiDataUndo7.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo7.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo7.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 8 Then
                If Dir(TempPath & "KMensekiDataUndo8.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo8.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo8.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 9 Then
                If Dir(TempPath & "KMensekiDataUndo9.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo9.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo9.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 10 Then
                If Dir(TempPath & "KMensekiDataUndo10.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo10.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KMensekiDataUndo10.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, MensekiData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            End If
        Else
            ' CadData snapshots go to KCadDataUndoN.DAT rather than the KMensekiDataUndoN.DAT
            ' name. As a result, an area snapshot and a drawing snapshot can exist side by side
            ' for the same slot.
            If KidoPCdaiTotalNo = 1 Then
                If Dir(TempPath & "KCadDataUndo1.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo1.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 2 Then
                If Dir(TempPath & "KCadDataUndo2.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo2.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 3 Then
                If Dir(TempPath & "KCadDataUndo3.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo3.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 4 Then
                If Dir(TempPath & "KCadDataUndo4.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo4.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 5 Then
                If Dir(TempPath & "KCadDataUndo5.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo5.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 6 Then
                If Dir(TempPath & "KCadDataUndo6.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo6.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 7 Then
                If Dir(TempPath & "KCadDataUndo7.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo7.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 8 Then
                If Dir(TempPath & "KCadDataUndo8.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo8.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 9 Then
                If Dir(TempPath & "KCadDataUndo9.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo9.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            ElseIf KidoPCdaiTotalNo = 10 Then
                If Dir(TempPath & "KCadDataUndo10.DAT") <> "" Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo10.DAT")
                End If
                fileNO = FreeFile()
                Call FileOpen(fileNO, TempPath & "KCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Write)
                Call FilePut(fileNO, CadData)
                Dim listFiles As Integer() = New Integer(0) {}
                listFiles(0) = fileNO
                Call FileClose(listFiles)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns off the menus, both group boxes, the input panel, the toolbar and the tabs so nothing
    ''' else can be edited while the calculation-method panel is shown. Button計内変戻る_Click reverses
    ''' this.
    ''' </summary>
    Private Sub Button耐力壁計算方法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button耐力壁計算方法.Click

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        GroupBox1.Enabled = False
        GroupBox2.Enabled = False

        ' DoEvents lets the form repaint the disabled menus and group boxes before the remaining
        ' controls are switched off.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Label304 is cleared first because the 900mm branch sets only Label245. Otherwise text
        ' left from an earlier 600mm display would stay on screen.
        Label304.Text = ""
        ' When Miman900Chk is True, Label245 holds the fixed 600mm rule and Label304 shows the
        ' current DFRenkabe choice. Otherwise Label245 alone shows the 900mm rule with the choice.
        ' Both branches make the toggle button visible.
        If Miman900Chk = True Then
            Label245.Text = "単独の壁で、長さが600mm以上の場合、耐力を計算する。"
            If DFRenkabe = True Then
                Label304.Text = "600mm未満でも壁が連続している場合、耐力を計算する。"
            Else
                Label304.Text = "600mm未満で壁が連続していても、耐力は計算しない。"
            End If
            Button計内変方法.Visible = True
        Else
            Button計内変方法.Visible = True
            If DFRenkabe = True Then
                Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
            Else
                Label245.Text = "900mm未満の場合、壁が連続していても耐力として計算しない。"
            End If
        End If

        ' Centres the panel horizontally, shifted 3 pixels left. For example, a form width of 1000
        ' and a panel width of 400 give Int(300 - 3) = 297.
        Panel計算内容変更.Left = Int((Me.Width - Panel計算内容変更.Width) / 2 - 3)
        Panel計算内容変更.Top = 150
        Panel計算内容変更.Visible = True

    End Sub

    ''' <summary>
    ''' Turns the controls back on. The read-history menu is enabled only when KOJIFOLDACount is
    ''' above 0, so with no history entries it stays disabled.
    ''' </summary>
    Private Sub Button計内変戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計内変戻る.Click

        Dim yyy As String

        yyy = ""

        ファイルToolStripMenuItem.Enabled = True

        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If

        編集ToolStripMenuItem.Enabled = True
        通り芯編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True

        GroupBox1.Enabled = True
        GroupBox2.Enabled = True

        Application.DoEvents()

        ToolStrip1.Enabled = True
        TabControl1.Enabled = True

        ' The panel is hidden only after the controls are enabled again, so Select can move focus
        ' to Panel設計概要, which is on an enabled form.
        Panel計算内容変更.Visible = False

        Panel設計概要.Select()

    End Sub

    ''' <summary>
    ''' Flips DFRenkabe and writes exactly the sentences Button耐力壁計算方法_Click shows for the new
    ''' value. This keeps the open panel's label in step with the flag. Miman900Chk decides which
    ''' label is rewritten.
    ''' </summary>
    Private Sub Button計内変方法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計内変方法.Click

        If Miman900Chk = True Then
            If DFRenkabe = False Then
                Me.Label304.Text = "600mm未満でも壁が連続している場合、耐力を計算する。"
                DFRenkabe = True
            Else
                Me.Label304.Text = "600mm未満で壁が連続していても、耐力は計算しない。"
                DFRenkabe = False
            End If
        Else
            If DFRenkabe = False Then
                Me.Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
                DFRenkabe = True
            Else
                Me.Label245.Text = "900mm未満の場合、壁が連続していても耐力として計算しない。"
                DFRenkabe = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The button's fore colour records what the next click does. When it is red, the confirmed
    ''' action converts the lines to red and the button turns green; when it is not red, the action
    ''' converts to green and the button turns red. Declining the prompt exits before the colour or
    ''' any data changes.
    ''' </summary>
    Private Sub Button通り芯一括_Click(sender As Object, e As EventArgs) Handles Button通り芯一括.Click

        Dim G1 As Integer

        If Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)) Then
            If MessageBox.Show(("通り芯の色を、「赤」に、一括変換します。" & Chr(13) & Chr(13) & "よろしいですか？"), "通り芯色変換確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
            Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0))
            ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")
            If SinCount > 0 Then
                ' SinData rows are 1-based here, so rows 1 to SinCount are updated and row 0 is
                ' never touched. With SinCount at 0 the loop is skipped.
                For G1 = 1 To SinCount
                    ' The check receives its input through the shared TorisinHenNO field and
                    ' reports back in the same field. A line whose value is 1000 after the call
                    ' gets 2 in column 7; every other line gets 9.
                    TorisinHenNO = G1
                    Ippan_TorisinChk()
                    If TorisinHenNO = 1000 Then
                        SinData(G1, 7) = 2
                    Else
                        SinData(G1, 7) = 9
                    End If
                Next
            End If

        Else
            If MessageBox.Show(("通り芯の色を、「緑」に、一括変換します。" & Chr(13) & Chr(13) & "よろしいですか？"), "通り芯色変換確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
            Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：赤")
            ' The green request sets column 7 to 9 for every line, without calling the check used
            ' in the red branch.
            If SinCount > 0 Then
                For G1 = 1 To SinCount
                    SinData(G1, 7) = 9
                Next
            End If
        End If

        ' Redraws after either confirmed conversion so the new column 7 values appear. A declined
        ' prompt leaves by Exit Sub and skips the redraw.
        GamenSaihyoji()

    End Sub

    Private Sub Button準耐力壁説明_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button準耐力壁説明.Click
        ' Only shows a fixed explanation of bearing walls versus semi-bearing walls. Nothing in
        ' the form's data changes.
        MessageBox.Show("耐力壁　：横架材間に面材等を配置する。" & Chr(13) & "準耐力壁：天井高間に面材等を配置する。" & Chr(13) & Chr(13) & "準耐力壁等を配置する場合、外部か内部か、注意が必要です。" & Chr(13) & Chr(13) & "①・②又は⑥" & Chr(13) & "外部の場合、面材等は、横架材間に配置し天井高に影響されません。" & Chr(13) & "よって、準耐力壁は、存在しません。" & Chr(13) & "有開口壁以外は、耐力壁として、入力します。" & Chr(13) & Chr(13) & "③・④・⑤" & Chr(13) & "内部の場合、面材等は、横架材間ではなく、天井高間に配置します。" & Chr(13) & "よって、無開口壁であっても、準耐力壁として、計算します。" & Chr(13) & Chr(13) & "もし、構造用合板で、準耐力壁として算定する場合は、内部欄に" & Chr(13) & "指定する必要があります。", "準耐力壁等の説明", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Clears drawing rows that belong to floors above the number set in WKaidate. A LineCount of 0
    ''' exits at once, so a drawing whose only row is 0 is never checked.
    ''' </summary>
    Private Sub 階上ＤＡＴＡ削除()
        Dim G1 As Integer

        Dim G As Integer
        If LineCount = 0 Then Exit Sub

        ' Kaidate is taken from WKaidate here, so the shared floor count matches the working value
        ' before it is used in both loops below.
        Kaidate = WKaidate

        ' Rows 0 to LineCount inclusive are scanned. Only a row whose column 8 is at least Kaidate
        ' + 2 and below 4 triggers the prompt. For example, Kaidate 1 gives a threshold of 3, so a
        ' value of 3 matches. Kaidate 2 gives a threshold of 4, so no row can match and the
        ' routine ends without asking.
        For G1 = 0 To LineCount
            If (CadData(G1, 8) >= Kaidate + 2 And CadData(G1, 8) < 4) Then
                GoTo DATAkidou32
            End If
        Next
        Exit Sub

DATAkidou32:

        ' Only an explicit No cancels. Answering Yes goes on to the deletion.
        If MessageBox.Show(("設定の階数より、上の階にＤＡＴＡが存在します。" & Chr(13) & Chr(13) & "階上のＤＡＴＡを全て削除します。" & Chr(13) & Chr(13) & "よろしいですか？"), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub
        For G1 = 0 To LineCount
            ' The deletion test is wider than the detection test. There is no upper limit of 4 on
            ' column 8, and any row with 8 in column 0 is also cleared, so such rows go even
            ' though they did not trigger the prompt.
            If (CadData(G1, 8) >= Kaidate + 2 Or CadData(G1, 0) = 8) Then
                ' All 16 columns, 0 to 15, are zeroed, so a cleared row keeps no leftover values.
                For G = 0 To 15
                    CadData(G1, G) = 0
                Next
            End If
        Next
        ' HozonCHK is set to mark the change. DataSeiri then runs over the zeroed rows before
        ' GamenSaihyoji redraws the screen.
        HozonCHK = True
        Call DataSeiri()

        Call GamenSaihyoji()

    End Sub

End Class
