' Handles opening a drawing file on the main form and two helpers around it: a license-code check
' that turns an entered code plus stored time data into type and key values, and a routine that
' writes the project's overview fields to a work file. 読込操作 chooses a file, then for .kkbn files
' places or inspects a hidden "$kbn" lock file next to it. It clears the drawing state and hands
' the file to the matching reader. Finally it records the folder and file name for the history
' lists. HAYAIMONOGATI and KanriPCname carry lock ownership from one load to the next, so each new
' load first deletes the lock left by the previous one.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces abfKbPw with the UTF-8 text of its own Base64 decoding. A second call would decode
    ''' the already decoded text, and Convert.FromBase64String throws FormatException on input that
    ''' is not valid Base64.
    ''' </summary>
    Private Sub MojiF()
        '文字コードの変換
        Dim s1 As String
        Dim b1() As Byte
        s1 = abfKbPw
        b1 = System.Convert.FromBase64String(s1)
        abfKbPw = System.Text.Encoding.UTF8.GetString(b1)

    End Sub

    ''' <summary>
    ''' Leaves PTypeChk unchanged when the code's prefix or suffix is not recognised, and sets it to
    ''' 1 on a failed match. On success it sets PTypeChk and the two fields derived from it to
    ''' values chosen by the code's 3-character suffix.
    ''' </summary>
    Private Sub PasswordCHK17() 'ADD 2014/09/09 NFｶｲｾﾞﾝ
        'ADD 2013/12/17 Ver9
        '  内容：モニター毎のシリアルナンバーとタイムデータメモリーの暗号データを解析 
        Dim moji As String
        Dim Seikei As String
        Dim PCTime As String
        Dim i As Integer
        Dim PTime1 As String

        'ノートのディスク交換対応：文字数固定、比較する文字を変換。タイムは７日に一度替える
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        moji = ""
        Seikei = ""
        PCTime = ""

        ' PASSWORD1 must begin with one of two 5-character prefixes and end with one of three
        ' 3-character suffixes; any other code is ignored.
        If (Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw) AndAlso (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw) Then 'UPDATE 2014/09/09 NFｶｲｾﾞﾝ
        Else
            Exit Sub
        End If

        ' The abeKbPw suffix additionally requires Time_PASSWORD1(2) to end with abfKbPw, which is
        ' the text MojiF produces.
        If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then  'Ver13
        Else
            If Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
            Else
                Exit Sub
            End If
        End If
        ' Drops the 5-character prefix. Each branch below then keeps only what comes before the
        ' first occurrence of the suffix, so "PPPPP12-34SSS" leaves "12-34".
        Seikei = Mid$(PASSWORD1, 6)

        If Strings.Right(Seikei, 3) = abdKbPw Then
            moji = Strings.Left(Seikei, InStr(Seikei, abdKbPw) - 1)
            Seikei = moji
            moji = ""
        ElseIf Strings.Right(Seikei, 3) = RbdKbPw Then
            moji = Strings.Left(Seikei, InStr(Seikei, RbdKbPw) - 1)
            Seikei = moji
            moji = ""
        Else
            If Strings.Right(Seikei, 3) = abeKbPw Then
                moji = Strings.Left(Seikei, InStr(Seikei, abeKbPw) - 1)
                Seikei = moji
                moji = ""

                ' Takes Time_PASSWORD1(2) from its 9th character up to abfKbPw. It then swaps the
                ' parts on either side of the first "-", so "12-34" becomes "34-12", and that
                ' result must equal the code body.
                PTime1 = Mid$(Time_PASSWORD1(2), 9)
                PCTime = Strings.Left(PTime1, InStr(PTime1, abfKbPw) - 1)
                PTime1 = Mid$(PCTime, InStr(PCTime, "-") + 1) & "-" & Strings.Left(PCTime, InStr(PCTime, "-") - 1)
                PCTime = ""

                If Seikei <> PTime1 Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If
        End If

        ' Removes every "-" from the body, so "12-34" becomes "1234".
        For i = 1 To Len(Seikei)
            moji = Mid$(Seikei, i, 1)

            If moji <> "-" Then
                PCTime = PCTime & moji
            End If
        Next

        Seikei = ""
        moji = ""

        ' Takes the digits two at a time as character codes, so "5057" becomes ChrW(50) &
        ' ChrW(57), which is "29". An odd digit count leaves a single last digit as its own code.
        ' The resulting text is then halved with Val.
        For i = 1 To Len(PCTime) Step 2
            Seikei = Seikei & ChrW(Mid$(PCTime, i, 2))
        Next
        PCTime = Trim$(Str(Val(Seikei) / 2))

        ' Reorders the halved value as characters 1-2, 5-6, 7-8, 3-4, so "12345678" becomes
        ' "12567834". Then it subtracts the offset that belongs to the suffix.
        moji = moji & Mid$(PCTime, 1, 2)
        moji = moji & Mid$(PCTime, 5, 2)
        moji = moji & Mid$(PCTime, 7, 2)
        moji = moji & Mid$(PCTime, 3, 2)
        If Strings.Right(PASSWORD1, 3) = abdKbPw Then 'Ver13
            PCTime = Trim$(Str(Val(moji) - SaTpmA))
        Else
            If Strings.Right(PASSWORD1, 3) = RbdKbPw Then 'UPDATE 2014/09/09 NFｶｲｾﾞﾝ
                PCTime = Trim$(Str(Val(moji) - RaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                PCTime = Trim$(Str(Val(moji) - GtcMeW))
            End If
        End If
        ' Left-pads to 8 digits so the fixed-position Mid$ calls below read the intended pairs;
        ' "1234567" becomes "01234567".
        If Len(PCTime) < 8 Then
            For i = 1 To 8 - Len(PCTime)
                PCTime = "0" & PCTime
            Next
        End If

        ' 逆
        moji = ""
        ' Reorders as 1-2, 7-8, 5-6, 3-4, so "12345678" becomes "12785634". The result is tripled
        ' and padded to 8 digits, and must then equal both stored time values.
        moji = moji & Mid$(PCTime, 1, 2)
        moji = moji & Mid$(PCTime, 7, 2)
        moji = moji & Mid$(PCTime, 5, 2)
        moji = moji & Mid$(PCTime, 3, 2)
        moji = Trim$(Str(Val(moji) * 3)) 'UPDATE 2014/09/09 NFｶｲｾﾞﾝ
        If Len(moji) < 8 Then
            For i = 1 To 8 - Len(moji)
                moji = "0" & moji
            Next
        End If

        If moji = Time_PASSWORD1(0) And moji = Time_PASSWORD1(3) Then

            ' Each accepted suffix gets its own PTypeChk value, and WsKtnoJc and XsKtnoGc always
            ' follow it at +9321 and +8374. The abeKbPw suffix also needs the first 8 characters
            ' of Time_PASSWORD1(2) to equal abgKbPw, otherwise PTypeChk falls back to 1.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000  'Ver13 NEW NEW  2014/09/09 NFｶｲｾﾞﾝ
                WsKtnoJc = PTypeChk + 9321
                XsKtnoGc = PTypeChk + 8374
            Else
                If Strings.Right(PASSWORD1, 3) = RbdKbPw Then 'Ver13  2014/09/09 NFｶｲｾﾞﾝ
                    PTypeChk = 1986350000
                    WsKtnoJc = PTypeChk + 9321
                    XsKtnoGc = PTypeChk + 8374
                Else
                    If Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    Else
                        PTypeChk = 1
                    End If
                End If
            End If
        Else
            ' A mismatch also zeroes the two derived fields, so they cannot keep values from an
            ' earlier successful check.
            PTypeChk = 1
            WsKtnoJc = 0
            XsKtnoGc = 0
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the Templates special folder is missing. Otherwise it rewrites
    ''' TorvetixWORKCHK.DAT there with twelve lines: the project name, site and submission date,
    ''' then the designer's postcode, two address lines, office registration, two office-name lines,
    ''' qualification, name and phone. A reader of this file has to expect exactly that line order.
    ''' </summary>
    Private Sub ＤＡＴＡ渡し()
        Dim fname As String
        Dim kstr As String

        kstr = ""
        fname = ""

        fname = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(fname) Then

            fname = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\TorvetixWORKCHK.DAT"

            '同じファイル名が有れば、消去します。
            kstr = Dir(fname, FileAttribute.Normal)
            ' Dir returns the file name only when a normal-attribute file of that name exists, so
            ' an existing work file is deleted before OpenMode.Output recreates it.
            If kstr <> "" Then
                System.IO.File.Delete(fname)
            End If

            ' FreeFile supplies an unused file number, stored in the shared fileNO field;
            ' FileClose below releases it.
            fileNO = FreeFile()
            FileOpen(fileNO, fname, OpenMode.Output)

            PrintLine(fileNO, Text工事名称.Text)            '工事名称
            PrintLine(fileNO, Text工事場所.Text)            '工事場所
            PrintLine(fileNO, Text提出年月日.Text)          '提出年月日

            PrintLine(fileNO, Text設計郵便.Text)            '設計者住所
            PrintLine(fileNO, Text設計住所１.Text)           '設計者住所
            PrintLine(fileNO, Text設計住所２.Text)           '設計者住所
            PrintLine(fileNO, Text設計事登録.Text)           '設計事務所登録番号
            PrintLine(fileNO, Text設計事名１.Text)           '設計事務所名
            PrintLine(fileNO, Text設計事名２.Text)           '設計事務所名
            PrintLine(fileNO, Text設計資格.Text)            '設計者資格
            PrintLine(fileNO, Text設計氏名.Text)            '設計者氏名
            PrintLine(fileNO, Text設計電話.Text)            '設計者電話番号

            FileClose(fileNO)
        End If
    End Sub

    Private Sub 読込操作()
        Dim SLASCHI As DialogResult
        Dim dataname As String
        Dim fdrive As String
        Dim Fcount As Integer
        Dim starPos As Integer = 0 ' フォルダの文字列を抜き出すときの開始位置
        Dim KanriChk As String
        Dim YusenCHK As DialogResult
        Dim YusenCHK2 As DialogResult

        '   読込時にファイル名を求める。

        KanriChk = ""

        ' When Sankozu is 100 and the reference form is flagged as open, that form is closed
        ' before loading.
        If Sankozu = 100 And SankoFormChk Then
            SankozuSansyo.Close()
        End If

        ' In DXF display mode the whole routine is replaced by 読込操作DXF.
        If DXF_HyojiChk = False Then
            ''**** ファイル保存確認 ****
            If HozonCHK = True Then
                SLASCHI = MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) '
                If SLASCHI = vbNo Then
                    Exit Sub
                End If
            End If
            ' FileChk = 1 together with disabling every menu, panel and the drawing board keeps a
            ' second load from starting while the dialog and readers run. Each exit path below
            ' re-enables the controls it needs.
            FileChk = 1 'ダブルクリック防止

            ファイルToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            読込履歴ToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            編集ToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            通り芯編集ToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            表示ToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            印刷ToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            ツールToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM
            環境設定ToolStripMenuItem.Enabled = False 'ADD 2014/09/30PM
            ヘルプToolStripMenuItem.Enabled = False 'ADD 2014/07/31AM

            ' DoEvents lets the disabled menus repaint before the modal dialog opens.
            Application.DoEvents() 'ADD 2014/07/31AM

            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False

            Application.DoEvents() 'ADD 2014/02/12

            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            TabControl1.Enabled = False

            OpenFileDialog1.Title = "開く"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.ValidateNames = True
            ' Chooses the dialog's start folder: DATADRIVE, the folder of the last loaded file, if
            ' it exists; otherwise KihonFolder if it exists; otherwise My Documents.
            fdrive = KihonFolder
            If DATADRIVE = "" Then
                If System.IO.Directory.Exists(fdrive) Then
                    OpenFileDialog1.InitialDirectory = fdrive
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(DATADRIVE) Then
                    OpenFileDialog1.InitialDirectory = DATADRIVE
                Else
                    If System.IO.Directory.Exists(fdrive) Then
                        OpenFileDialog1.InitialDirectory = fdrive
                    Else
                        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If

            End If
            OpenFileDialog1.Filter = "壁Chek５用ﾌｧｲﾙ (*.kkbn)|*.kkbn|壁ChekⅡ用ﾌｧｲﾙ (*.kkb)|*.kkb|耐震Chek用ﾌｧｲﾙ|*.ta5n;*.ta3;*.taw|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""
        Else
            読込操作DXF()
            Exit Sub
        End If

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            'フォルダ選択
            fdrive = OpenFileDialog1.FileName
            ' Strips one leading segment per pass, up to 11 passes. If every pass still finds a
            ' "\", Fcount ends at 12 and the load is refused. "C:\w\a.kkbn" has 2 backslashes, so
            ' the loop exits with Fcount = 3; a path with 11 or more backslashes is rejected.
            For Fcount = 1 To 11
                If InStr(fdrive, "\") > 0 Then
                    starPos = InStr(fdrive, "\") ' フォルダの文字列を抜き出すときの開始位置
                    fdrive = Mid(fdrive, starPos + 1) ' フォルダ抽出＆開始位置の更新
                Else
                    Exit For
                End If
            Next
            If Fcount > 11 Then
                MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ファイルToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
                If KOJIFOLDACount > 0 Then 'ADD 2014/03/19
                    読込履歴ToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
                End If
                編集ToolStripMenuItem.Enabled = True
                通り芯編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                印刷ToolStripMenuItem.Enabled = True

                ツールToolStripMenuItem.Enabled = True 'ADD 2014/07/31AM
                環境設定ToolStripMenuItem.Enabled = True 'ADD 2014/09/30PM
                ヘルプToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM

                GroupBox1.Enabled = True
                GroupBox2.Enabled = True
                ToolStrip1.Enabled = True
                main_bord.Enabled = True
                TabControl1.Enabled = True
                Panel設計概要.Focus()
                Exit Sub
            End If

            ' For .kkbn files the lock file is the same path with its last 4 characters replaced,
            ' so "C:\w\a.kkbn" gives "C:\w\a.$kbn". Dir$ with FileAttribute.Hidden finds it
            ' whether or not it is hidden.
            If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "kkbn" Then
                'Ｃｈｅｃｋ５の読込ファイル
                YomikomiFileName = Strings.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 4)
                YomikomiFileName = YomikomiFileName & "$kbn"
                fdrive = Dir$(YomikomiFileName, FileAttribute.Hidden)
                Dim dt As New DateTime
                dt = DateTime.Now
                KIdoDate = dt.ToLongDateString()
                KidoTime = dt.ToLongTimeString()

                ' No lock file exists yet. Any lock this program still holds from an earlier file
                ' is unhidden and deleted first. A new hidden lock is then written holding this
                ' PC's host name and the open date and time, and is recorded as owned in
                ' HAYAIMONOGATI and KanriPCname.
                If fdrive = "" Then

                    If HAYAIMONOGATI Then
                        KanriChk = Dir$(KanriPCname, FileAttribute.Hidden)
                        If KanriChk <> "" Then
                            'ファイルが存在していれば、属性を変更する
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            'ファイルが存在するので、削除
                            System.IO.File.Delete(KanriPCname)
                        End If
                    End If

                    FileOpen(1, YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)  '開いているPC 
                    PrintLine(1, KIdoDate)  '開いている日付
                    PrintLine(1, KidoTime)  '開いている時間
                    FileClose(1)
                    SetAttr(YomikomiFileName, FileAttribute.Hidden) ' 隠しファイルに設定
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    '優先権の検証
                    YusenkenChk = False
                    優先権()
                    ' When 優先権 sets YusenkenChk, control jumps to YUSEN and the form closes
                    ' without loading.
                    If YusenkenChk = True Then
                        GoTo YUSEN
                    End If

                    ' The lock names this PC. After two confirmations the file is forcibly loaded
                    ' and this PC takes ownership of the existing lock. An owned lock on a
                    ' different file is released first, while a lock on this same file is kept
                    ' rather than deleted.
                    If Hostname = ZZ(0) Then
                        YusenCHK = MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & "読み込みしますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) '
                        If YusenCHK = Windows.Forms.DialogResult.Yes Then
                            YusenCHK2 = MessageBox.Show("選択したファイルを、強制的に読み込みますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) '
                            If YusenCHK2 = Windows.Forms.DialogResult.Yes Then
                                If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                    KanriChk = Dir$(KanriPCname, FileAttribute.Hidden)
                                    If KanriChk <> "" Then
                                        SetAttr(KanriPCname, FileAttribute.Normal)
                                        System.IO.File.Delete(KanriPCname)
                                    End If
                                End If
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName
                            Else
                                GoTo KAIJO
                            End If
                        Else
                            GoTo KAIJO
                        End If
                    Else
                        ' The lock names another PC, whose name ZZ(0) holds. Accepting opens the
                        ' file read-only: HAYAIMONOGATI becomes False, so the other PC's lock file
                        ' is remembered but never deleted by a later load.
                        If Hostname <> ZZ(0) Then
                            YusenCHK = MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "読込専用で、開きますか？" & vbCr & vbCr & "そのままのファイル名では、保存はできません。" & vbCr & "「名前を付けて保存」から、保存はできます。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) '
                            If YusenCHK = vbYes Then
                                If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                    KanriChk = Dir$(KanriPCname, FileAttribute.Hidden)
                                    If KanriChk <> "" Then
                                        SetAttr(KanriPCname, FileAttribute.Normal)
                                        System.IO.File.Delete(KanriPCname)
                                    End If
                                End If
                                HAYAIMONOGATI = False
                                KanriPCname = YomikomiFileName
                            Else
                                GoTo KAIJO
                            End If
                        End If
                    End If
                End If


                'ADD 2014/02/17
                'Ｃｈｅｃｋ５、Ｃｈｅｃｋ2,のファイル
            Else
                ' The 3-character tests cannot match ".kkbn", because its last 3 characters are
                ' "kbn". Any extension other than kkb, taw, ta3 or ta5n is refused here.
                If LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                    'Ｃｈｅｃｋ２の読込ファイル
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "taw" Then
                    '耐震Chek
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                    '耐震Chek
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "ta5n" Then
                    '耐震Chek
                Else
                    MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ファイルToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
                    If KOJIFOLDACount > 0 Then 'ADD 2014/03/19
                        読込履歴ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
                    End If
                    ツールToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
                    環境設定ToolStripMenuItem.Enabled = True 'ADD 2014/09/30PM
                    ヘルプToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM

                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    ToolStrip1.Enabled = True
                    main_bord.Enabled = True
                    TabControl1.Enabled = True
                    Panel設計概要.Focus()
                    Exit Sub
                End If


                ' Formats without lock files release any lock still owned from a previous .kkbn
                ' load and clear all lock bookkeeping.
                If HAYAIMONOGATI Then
                    KanriChk = Dir$(KanriPCname, FileAttribute.Hidden)
                    If KanriChk <> "" Then
                        'ファイルが存在していれば、属性を変更する
                        SetAttr(KanriPCname, FileAttribute.Normal)
                        System.IO.File.Delete(KanriPCname)
                    End If
                End If
                HAYAIMONOGATI = False
                KanriPCname = ""
                YomikomiFileName = ""
            End If
            ' Resets the display scale from the standard magnification; for example, HyojunBairitu
            ' = 100 gives 100 * 0.005 + 0.023 = 0.523. The view origin is reset to 0, 0.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0
            GentenY = 0
            'Ver13
            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ToolStrip計算結果.Checked = False
            ToolStripＸ方向軸組.Checked = False
            ToolStripＹ方向軸組.Checked = False
            ToolStrip斜め軸組.Checked = False
            ' GamenHyojiChk stays True only while FileNew clears the current drawing, and FileName
            ' is blanked before the reader runs.
            GamenHyojiChk = True

            FileNew()
            GamenHyojiChk = False
            FileName = ""

            ' .kkbn and .kkb share data_read, .taw uses data_read2, and both .ta3 and .ta5n use
            ' data_read3. The same extension order as the check above must be kept so each
            ' accepted file reaches a reader.
            If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "kkbn" Then
                data_read()
            Else
                If LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                    data_read()
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "taw" Then
                    'Ver13 追加
                    data_read2()
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                    'Ver14 追加
                    data_read3()
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "ta5n" Then
                    'Ver14 追加
                    data_read3()
                End If
            End If

            ' DATADRIVE is rebuilt from the chosen path, and the next dialog starts in that
            ' folder.
            Dim starPos1 As Integer
            DATADRIVE = ""

            dataname = Replace(OpenFileDialog1.FileName, "/", "\")
            RirekiName = OpenFileDialog1.FileName
            ' Rebuilds the folder part of the path, every level of it. The trailing backslash is
            ' dropped, so "C:\work\a.kkbn" gives "C:\work".
            For starPos1 = 0 To Len(dataname)
                If InStr(dataname, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(dataname, InStr(dataname, "\")) ' フォルダの文字列を抜き出すときの開始位置
                    dataname = Mid(dataname, InStr(dataname, "\") + 1) ' フォルダ抽出＆開始位置の更新
                Else
                    Exit For
                End If
            Next
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            ' After the loop only the last segment is left in dataname, so FileName holds the bare
            ' file name, for example "a.kkbn". Both list routines run after it is set.
            FileName = dataname
            Call 読込リスト作成()
            Call 履歴リスト読込()         '読込履歴の読込処理


            ' The title shows Komoku(0) when FormNameChk is False, and the file name otherwise.
            If FormNameChk = False Then
                Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
            Else
                Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
            End If


        Else
            ファイルToolStripMenuItem.Enabled = True   'ADD 2014/07/31AM
            ' Cancelling the dialog re-enables every menu and panel, but no panel is focused.
            If KOJIFOLDACount > 0 Then 'ADD 2014/03/19
                読込履歴ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
            End If
            編集ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
            通り芯編集ToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
            表示ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
            印刷ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
            ツールToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
            環境設定ToolStripMenuItem.Enabled = True 'ADD 2014/09/30PM
            ヘルプToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM

            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            TabControl1.Enabled = True
            Exit Sub
        End If
' Refusing a locked file lands here. This path re-enables the file, history, tool, settings and
' help menus and the panels, but not the edit, grid-line edit, view and print menus, which is the
' same set the unsupported-extension path restores. The history menu returns only when
' KOJIFOLDACount is above zero.
KAIJO:
        ファイルToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM
        If KOJIFOLDACount > 0 Then 'ADD 2014/03/19
            読込履歴ToolStripMenuItem.Enabled = True    'ADD 2014/07/31AM
        End If
        ツールToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM 'UPDATE 2014/09/30PM
        環境設定ToolStripMenuItem.Enabled = True  'ADD 2014/10/01PM
        ヘルプToolStripMenuItem.Enabled = True  'ADD 2014/07/31AM

        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True

        Panel設計概要.Focus()
        Exit Sub 'FIL2015

' Reached only when 優先権 sets YusenkenChk; the main form closes instead of loading the file.
YUSEN: 'FIL2015
        Me.Close()

    End Sub

End Class
