' Handlers on the main CAD form that turn UI events into shared state and control states. A list
' selection stores the notice wall multiplier text, the three radio buttons highlight the option
' matching the sender's Tag and redraw, and the N-value checkbox enables or clears its inputs. The
' two auxiliary-line menu items keep the status text in Word1, disable most menus and panels, and
' set HojoHensyu to 1 or 2 to select the click mode. Other buttons recompute stored strengths for
' CadData rows of type 41 or zero the DXF arrays, and TextHenkan2 shortens DxfW in place to at
' most six bytes.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextHenkan2 both reads and overwrites this field, so a caller sets it, calls the method,
    ''' then reads the shortened text back.
    ''' </summary>
    Dim DxfW As String

    ''' <summary>
    ''' When the selection is cleared, SelectedItem is Nothing and KokujiKabeBai keeps its previous
    ''' value.
    ''' </summary>
    Private Sub List告示壁倍率_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List告示壁倍率.SelectedIndexChanged
        If Me.List告示壁倍率.SelectedItem IsNot Nothing Then
            KokujiKabeBai = Me.List告示壁倍率.SelectedItem.ToString()
        End If
    End Sub

    ''' <summary>
    ''' All three radios share this handler, and their colours are reset first so that at most one
    ''' stays highlighted.
    ''' </summary>
    Private Sub Radio両方_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio太陽Ｐ.CheckedChanged, Radio小屋裏.CheckedChanged, Radio両方.CheckedChanged
        Radio両方.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio小屋裏.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio太陽Ｐ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        ' Tags map 0 to 両方, 1 to 小屋裏 and 2 to 太陽Ｐ. Any other tag leaves all three unhighlighted.
        If sender.tag = 0 Then Radio両方.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then Radio小屋裏.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then Radio太陽Ｐ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)

        GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Checking enables the inputs and the total label. The third input is enabled only when
    ''' Check筋かい切替 is off.
    ''' </summary>
    Private Sub CheckＮ値用倍率_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＮ値用倍率.CheckedChanged
        If CheckＮ値用倍率.Checked = True Then
            CheckＮ値用倍率.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            TextＮ値倍率１.Enabled = True
            TextＮ値倍率２.Enabled = True
            If Check筋かい切替.Checked = False Then '筋交いモード以外の場合
                TextＮ値倍率３.Enabled = True
            End If
            LabelＮ値倍率計.Enabled = True
            Label336.Enabled = True
        Else
            CheckＮ値用倍率.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            TextＮ値倍率１.Enabled = False
            TextＮ値倍率２.Enabled = False
            TextＮ値倍率３.Enabled = False
            LabelＮ値倍率計.Enabled = False
            Label336.Enabled = False
            ' Clearing the texts on uncheck keeps old multipliers from lingering in the disabled
            ' fields.
            TextＮ値倍率１.Text = ""
            TextＮ値倍率２.Text = ""
            TextＮ値倍率３.Text = ""
            LabelＮ値倍率計.Text = ""
        End If
    End Sub

    Private Sub 補助線延長ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線延長ToolStripMenuItem.Click
        ' The current status text is kept in Word1 before the prompt replaces it.
        Word1 = ToolStripStatusLabel1.Text
        ToolStripStatusLabel1.Text = "　変更補助線を左クリック、延長・短縮する位置を左クリック　終了：右クリック"

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Disabling these panels and lists, together with the menus, limits input to clicks on the
        ' drawing while the mode is active.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel属性移動.Enabled = False
        ListBox8.Enabled = False
        List室名一覧.Enabled = False
        Button接合金物一覧.Enabled = False
        Group壁種類.Enabled = False
        Group小屋太陽Ｐ.Enabled = False
        Group特筋かい.Enabled = False
        Group壁仕様.Enabled = False
        Panel筋かい表.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

        ' Mode 1 means extend or shorten. The join handler below is identical except for its
        ' prompt and mode 2.
        HojoHensyu = 1

    End Sub

    Private Sub 補助線連結ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線連結ToolStripMenuItem.Click
        Word1 = ToolStripStatusLabel1.Text
        ToolStripStatusLabel1.Text = "　連結する２本の補助線を左クリック　終了：右クリック"

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel属性移動.Enabled = False
        ListBox8.Enabled = False
        List室名一覧.Enabled = False
        Button接合金物一覧.Enabled = False
        Group壁種類.Enabled = False
        Group小屋太陽Ｐ.Enabled = False
        Group特筋かい.Enabled = False
        Group壁仕様.Enabled = False
        Panel筋かい表.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

        HojoHensyu = 2

    End Sub

    ''' <summary>
    ''' Byte counts come from Encoding.Default, the system ANSI code page. Under a double-byte page,
    ''' "A漢字かな" counts 1, 3, 5, 7 bytes. The count passes 6 at the fourth character, so DxfW becomes
    ''' "A漢字" (5 bytes), while "ABCDEFGH" becomes "ABCDEF".
    ''' </summary>
    Private Sub TextHenkan2()
        '文字の長さを、３バイトづつから６バイトにする。
        Dim KanzisuuY2, Kanzisuu2b As Object
        Dim LenY As Integer
        Dim MozaPD2 As String
        MozaPD2 = ""

        ' Empty input is left as is.
        If DxfW = "" Then
            Exit Sub
        End If

        LenY = 6
        '表記が、１６進数で６バイト以上の文字なら処理をする。
        If System.Text.Encoding.Default.GetByteCount(DxfW) > LenY Then
            '##### 漢字数を、カウントする。
            Kanzisuu2b = 0
            '文字の数分、繰り返す。
            For KanzisuuY2 = 1 To Len(DxfW)
                '一字ずつ、抜き出す
                '抜き出した字を、１６進数表記でカウントする。
                Kanzisuu2b = Kanzisuu2b + System.Text.Encoding.Default.GetByteCount(Mid(DxfW, KanzisuuY2, 1))
                '１６進数表記が指定数になれば、処理をする。
                If Kanzisuu2b = LenY Then
                    ' An exact hit keeps the current character.
                    MozaPD2 = Microsoft.VisualBasic.Left(DxfW, KanzisuuY2)
                    Exit For
                    '１６進数表記が指定数を超えれば、処理をする。
                ElseIf Kanzisuu2b > LenY Then
                    ' An overshoot drops the character that crossed the limit, so a double-byte
                    ' character is never split.
                    MozaPD2 = Microsoft.VisualBasic.Left(DxfW, KanzisuuY2 - 1)
                    Exit For
                End If
            Next
            ' Text of six bytes or fewer skips this block and stays unchanged.
            DxfW = MozaPD2
        End If
    End Sub

    ''' <summary>
    ''' Only after a Yes answer are rows recomputed, covering indices 0 through LineCount inclusive.
    ''' </summary>
    Private Sub Button準耐力壁耐力変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button準耐力壁耐力変更.Click
        If System.Windows.Forms.MessageBox.Show("既に入力された準耐力壁等の耐力を、変更します。" & vbCr & vbCr & "よろしいですか？", "確認", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            Dim Kaisuuu As Integer
            For Kaisuuu = 0 To LineCount
                If CadData(Kaisuuu, 0) = 41 Then
                    ' Columns 9, 10 and 8 must be loaded into these shared variables before
                    ' JUNKabeBairituKeisan2 runs. Column 5 then takes KabeBairitu as it stands
                    ' after that call.
                    Kaiko = CadData(Kaisuuu, 9)
                    MenZai = CadData(Kaisuuu, 10)
                    MMM = CadData(Kaisuuu, 8)
                    JUNKabeBairituKeisan2()
                    CadData(Kaisuuu, 5) = KabeBairitu
                End If
            Next

        End If
    End Sub

    Private Sub ButtonＤＸＦ図面削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤＸＦ図面削除.Click
        ' Both counts being zero is treated as no DXF data.
        If DxfDataXcount = 0 And DxfDataYcount = 0 Then
            System.Windows.Forms.MessageBox.Show("ＤＸＦ図面ＤＡＴＡは、存在していません。", "情報", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If System.Windows.Forms.MessageBox.Show("ＤＸＦ図面ＤＡＴＡを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            DxfDataXcount = 0
            DxfDataYcount = 0
            Dim tttt As Integer
            Dim uuuuu As Integer
            ' Indices 0 to 1000 and 0 to 9 of both arrays are zeroed.
            For tttt = 0 To 1000
                For uuuuu = 0 To 9
                    DxfDataX(tttt, uuuuu) = 0
                    DxfDataY(tttt, uuuuu) = 0
                Next
            Next
            System.Windows.Forms.MessageBox.Show("ＤＸＦ図面ＤＡＴＡを、削除しました。", "情報", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Delegate type whose signature matches a Windows CBT hook procedure: a code, a pointer-sized
    ''' wParam and an Integer lParam, returning Integer.
    ''' </summary>
    Public Delegate Function tagCBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
End Class
