' Handles file opening on the main CAD form. A DXF open disables the menus and panels, picks the
' dialog's start folder, rejects paths nested too deep, and hands the file to data_readDXF and a
' redraw. It then stores the chosen file's folder in DXFDRIVE so the next DXF dialog opens there.
' A second dialog browses a folder chosen by SelectKabeNo, and a helper rewrites GtcMeX in place
' from Base64 to UTF-8 text. OpenFileDialog1 is shared by both dialogs, so settings one dialog
' leaves are seen by the other.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the folder, title and filter for 確認読込操作: 1 gives the startup folder, 2 gives
    ''' KihonFolder. Any other value keeps whatever OpenFileDialog1 was last given, such as the DXF
    ''' filter.
    ''' </summary>
    Dim SelectKabeNo As Integer

    Private Sub 読込操作DXF()

        'ファイル読込処理
        Dim ErrMessage As String
        Dim ReadFileName() As String '複数のファイル名を取得する場合
        Dim reply As DialogResult
        Dim DefoPath As String = ""
        Dim KonoFile As String = ""
        Dim ReadFileN As String = ""
        Dim i As Integer = 0
        Dim Fcount As Integer = 0

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Lets the disabled menus repaint before the modal dialog blocks the UI thread.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False


        'ファイル選択ダイアログ表示
        OpenFileDialog1.Title = "開く"
        OpenFileDialog1.Multiselect = False     '複数ファイルの選択を不可とする
        OpenFileDialog1.AddExtension = True     '拡張子を自動的に付ける
        OpenFileDialog1.CheckFileExists = True  '存在しないファイルの名前が指定されたとき警告を表示する
        OpenFileDialog1.ValidateNames = True    'ファイル名が有効であることを確認する

        ' The start folder is DXFDRIVE, which holds the last DXF folder. When DXFDRIVE is empty,
        ' KihonFolder is used if it exists, and otherwise My Documents.
        DefoPath = KihonFolder
        If DXFDRIVE = "" Then
            If System.IO.Directory.Exists(DefoPath) Then
                OpenFileDialog1.InitialDirectory = DefoPath
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DXFDRIVE
        End If
        OpenFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"
        OpenFileDialog1.FileName = ""
        'ダイアログボックスを表示する
        reply = OpenFileDialog1.ShowDialog()
        'DialogResultプロパティの値を調べる
        'OKボタンがクリックされたとき、DialogResult.OKが返される
        If reply = System.Windows.Forms.DialogResult.OK Then
            '必要に応じてファイルを開く処理を実行する 
            ' ファイル読み込み
            ReadFileN = OpenFileDialog1.FileName
            ' i counts path segments, starting at 1 and adding one for each "\" removed.
            ' "C:\data\plan.dxf" ends with i = 3. The check runs after each removal, so a path
            ' with 11 or more "\" makes i = 12 and is refused.
            i = 1
            Do
                If InStr(ReadFileN, "\") > 0 Then
                    Fcount = InStr(ReadFileN, "\")
                    ReadFileN = Mid$(ReadFileN, Fcount + 1)
                    i = i + 1
                Else
                    Exit Do
                End If
                '１１階層以上は不可とする
                If i > 11 Then
                    MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' This exit path re-enables the edit, grid-line edit, display and print menus
                    ' before the common cleanup.
                    編集ToolStripMenuItem.Enabled = True
                    通り芯編集ToolStripMenuItem.Enabled = True
                    表示ToolStripMenuItem.Enabled = True
                    印刷ToolStripMenuItem.Enabled = True
                    ' Skips both the data read and the DXFDRIVE update, so the next dialog still
                    ' opens at the previous folder.
                    GoTo 読込終了
                End If
            Loop

            'データ読込処理()
            data_readDXF()
            '通り芯表示対応()
            If JikuHyoji = 1 Or JikuHyoji = 2 Then
                ' In this branch, the edit, grid-line edit, display and print menus are not
                ' re-enabled here; they stay as the start of the method left them.
                GamenSaiHyoji3()
            Else
                一般表示ToolStripMenuItem.Checked = False
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = True

                ' Switches the display menus to back-data mode and shows them, before
                ' GamenSaihyoji redraws in that mode.
                ToolStripSeparator30.Visible = True
                一般表示ToolStripMenuItem.Visible = True
                一般バックデータ表示ToolStripMenuItem.Visible = True
                バックデータ表示ToolStripMenuItem.Visible = True
                ToolStripSeparator30.Visible = True


                '入力欄表示 
                If Kaidate > 0 Then Panel上下階枠.Enabled = True
                ' Flushes pending UI work so the enabled panel and menu state are in place before
                ' the redraw.
                Application.DoEvents()

                GamenSaihyoji() '通り芯表示モード=3 バックデータ表示の場合
                編集ToolStripMenuItem.Enabled = True
                通り芯編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                印刷ToolStripMenuItem.Enabled = True

            End If

            ' Rebuilds DXFDRIVE from the selected file's full name. Each pass appends the text up
            ' to and including the next "\", and the loop stops at the file name, which has no
            ' "\".
            DXFDRIVE = ""
            ' Turns "/" into "\" so that both separators count in the loop below.
            KonoFile = Replace(OpenFileDialog1.FileName, "/", "\")
            i = 0
            Do
                If InStr(KonoFile, "\") > 0 Then
                    DXFDRIVE = DXFDRIVE & VB.Left(KonoFile, InStr(KonoFile, "\"))
                    KonoFile = Mid$(KonoFile, InStr(KonoFile, "\") + 1)
                    i = i + 1

                Else
                    Exit Do
                End If
            Loop
            ' Drops the trailing "\" unless the folder is a drive root. For example,
            ' "C:\data\plan.dxf" gives "C:\data\", which becomes "C:\data".
            If Not DXFDRIVE.EndsWith(":\") Then
                ' Removes one character, the trailing "\".
                DXFDRIVE = VB.Left(DXFDRIVE, Len(DXFDRIVE) - 1)
            End If
        Else
            ファイルToolStripMenuItem.Enabled = True
            ' The 読込履歴 menu comes back only when KOJIFOLDACount is above zero, here and in the
            ' other restore blocks.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            ツールToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            ' On cancel, every control is restored, including the edit and display menus, because
            ' nothing was loaded.
            Application.DoEvents()
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            TabControl1.Enabled = True     'メインタブ
            Exit Sub
        End If
読込終了:
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ツールToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        ' The common restore after a load or a refused path. It leaves the edit, display and print
        ' menus as the earlier branch set them.
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True     'メインタブ
        Exit Sub
    End Sub
    Private Sub 確認読込操作()


        'ファイル読込処理
        Dim reply As DialogResult
        Dim DefoPath As String = ""
        Dim SReadFName As String = ""
        Dim StatusEno As Boolean = False

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()

        ' Saves the panel's enabled state so it is restored as it was rather than forced on.
        StatusEno = Panel入力状態.Enabled
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ' Flushes the disable of the input panel and group boxes before the remaining controls
        ' change.
        Application.DoEvents()
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        'ファイル選択ダイアログ表示
        OpenFileDialog1.Multiselect = False     '複数ファイルの選択を不可とする
        OpenFileDialog1.AddExtension = True     '拡張子を自動的に付ける
        OpenFileDialog1.CheckFileExists = True  '存在しないファイルの名前が指定されたとき警告を表示する
        OpenFileDialog1.ValidateNames = True    'ファイル名が有効であることを確認する

        ' A SelectKabeNo of 1 lists the startup folder with an .exe filter, and 2 lists
        ' KihonFolder with a .kkbn filter.
        If SelectKabeNo = 1 Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.Title = "壁Check5フォルダ内確認"
            OpenFileDialog1.Filter = "壁Chek5起動ﾌｫﾙﾀﾞ(*.*)|*.*|壁Chek5アプリ(*.exe)|*.exe"
        ElseIf SelectKabeNo = 2 Then
            OpenFileDialog1.InitialDirectory = KihonFolder
            OpenFileDialog1.Title = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ(*.*)|*.*|壁Chek5用ﾌｧｲﾙ (*.kkbn)|*.kkbn"
        End If

        ' Clears any name left by an earlier use of the shared dialog.
        OpenFileDialog1.FileName = ""
        'ダイアログボックスを表示する
        reply = OpenFileDialog1.ShowDialog()
        'DialogResultプロパティの値を調べる
        'OKボタンがクリックされたとき、DialogResult.OKが返される
        If Not reply = System.Windows.Forms.DialogResult.OK Then
        Else
            '必要に応じてファイルを開く処理を実行する 
        End If

        ファイルToolStripMenuItem.Enabled = True
        ' Whatever the user picks, the same restore steps follow.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ツールToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Panel入力状態.Enabled = StatusEno
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True     'メインタブ

        ' When JikuHyoji is 4, the edit and display menus stay off. Print returns only when tab 6
        ' is selected.
        If JikuHyoji = 4 Then
            If TabControl1.SelectedIndex = 6 Then
                印刷ToolStripMenuItem.Enabled = True
            End If
        Else
            編集ToolStripMenuItem.Enabled = True
            通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
        End If
        Exit Sub

    End Sub
    ''' <summary>
    ''' Replaces GtcMeX with the UTF-8 text of its Base64 decoding. A second call would decode the
    ''' already decoded text. Input that is not valid Base64 makes Convert.FromBase64String throw
    ''' FormatException, and GtcMeX is then left unchanged.
    ''' </summary>
    Private Sub MojiC()
        Dim encode As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim decbyte() As Byte
        Dim GtcMEY As String

        GtcMEY = GtcMeX
        decbyte = Convert.FromBase64String(GtcMEY)

        GtcMeX = encode.GetString(decbyte)
    End Sub

End Class
