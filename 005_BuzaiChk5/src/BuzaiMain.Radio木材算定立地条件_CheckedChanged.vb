' Handles events for the main parts-check form. Radio and check box handlers turn each choice into
' module-level values such as Chiiki, Sekisetu, Tokyu, KisoGata, Neire, Chitairyoku and the
' per-member grade labels, and enable or disable the controls that depend on that choice. Setting
' a radio's Checked inside a handler raises that radio's own CheckedChanged handler, so the order
' of assignments decides which values and enabled states win. The toolbar handlers run the new,
' open, save and print flows and disable the tab control and toolbar while a dialog or child form
' is open. The remaining routines load default environment settings and read a registry value that
' sets YukoKigenChk2, which the save handler checks.
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region


    ''' <summary>
    ''' Sets up the timber-calculation inputs for the chosen region. In the general region, only the
    ''' 0.5m snow depth is allowed and both grade radios are cleared. In the snow region, 0.5m is
    ''' locked out, 1.0m becomes the default and grade 1 is preselected.
    ''' </summary>
    Private Sub Radio木材算定立地条件_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio木材算定一般地区.CheckedChanged, Radio木材算定多雪地区.CheckedChanged

        ' Clearing both grade radios below raises the grade handler, but neither of its branches
        ' matches, so TokyuMokuzai is not reset there. It is emptied explicitly in the next lines.
        If Radio木材算定一般地区.Checked = True Then
            ChiikiMokuzai = "一般地"
            TokyuMokuzai = ""
            ' Checking this radio raises the snow handler, which sets SekisetuMokuzai to "0.5m".
            ' It is checked before the other depths are disabled.
            Radio木材算定雪０５.Checked = True
            Radio木材算定雪０５.Enabled = True
            Radio木材算定雪１０.Enabled = False
            Radio木材算定雪１５.Enabled = False
            Radio木材算定雪２０.Enabled = False
            Group木材算定用等級.Enabled = False
            Radio木材算定等級１.Checked = False
            Radio木材算定等級２.Checked = False

        ElseIf Radio木材算定多雪地区.Checked = True Then
            ChiikiMokuzai = "多雪区域"
            Radio木材算定雪１０.Checked = True
            Radio木材算定雪０５.Enabled = False
            Radio木材算定雪１０.Enabled = True
            Radio木材算定雪１５.Enabled = True
            Radio木材算定雪２０.Enabled = True
            Group木材算定用等級.Enabled = True
            Radio木材算定等級１.Checked = True
            Radio木材算定等級２.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Each snow radio in the group raises this handler, both when it is cleared and when it is
    ''' checked. The ElseIf chain reads whichever radio is currently checked. If none is checked,
    ''' SekisetuMokuzai keeps its previous value.
    ''' </summary>
    Private Sub Radio木材算定積雪_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio木材算定雪０５.CheckedChanged, Radio木材算定雪１０.CheckedChanged, Radio木材算定雪１５.CheckedChanged, Radio木材算定雪２０.CheckedChanged

        If Radio木材算定雪０５.Checked Then
            SekisetuMokuzai = "0.5m"
        ElseIf Radio木材算定雪１０.Checked Then
            SekisetuMokuzai = "1.0m"
        ElseIf Radio木材算定雪１５.Checked Then
            SekisetuMokuzai = "1.5m"
        ElseIf Radio木材算定雪２０.Checked Then
            SekisetuMokuzai = "2.0m"
        End If

    End Sub

    ''' <summary>
    ''' Maps the checked grade radio to TokyuMokuzai. When both radios are cleared, for example by
    ''' the general-region branch above, neither branch runs and the value is left unchanged.
    ''' </summary>
    Private Sub Radio木材算定等級１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio木材算定等級１.CheckedChanged, Radio木材算定等級２.CheckedChanged

        If Radio木材算定等級１.Checked Then
            TokyuMokuzai = "等級１"
        ElseIf Radio木材算定等級２.Checked Then
            TokyuMokuzai = "等級２"

        End If
    End Sub

    ''' <summary>
    ''' Resets the building-site inputs when the region changes. Weight, foundation type, embedment,
    ''' soil bearing, grade, snow depth and storey count all return to region-specific defaults.
    ''' </summary>
    Private Sub Radio建物立地条件_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                Handles Radio建物立地一般.CheckedChanged, Radio建物立地多雪.CheckedChanged

        If Radio建物立地一般.Checked = True Then
            Group建物重量.Enabled = True
            Radio建物立地重建物.Checked = True
            Radio布基礎.Checked = True
            Radioベタ基礎.Enabled = True
            ' Only the 24 embedment remains selectable in the general region. The 70 bearing is
            ' disabled here, and the storey handler re-enables it only for two-storey buildings.
            Radio基礎根入２４.Checked = True
            Radio基礎根入４５.Enabled = False
            Radio地耐力３０.Checked = True
            Radio地耐力７０.Enabled = False
            Group建物立地等級.Enabled = False
            Group建物立地最深積雪.Enabled = False
            Radio建物立地平家.Checked = True
            ' Chiiki is assigned only after the control changes above. Any handler they raise,
            ' such as the storey handler through Radio建物立地平家, still sees the previous region
            ' value. Sekisetu and Tokyu are set directly here for the same reason.
            Chiiki = "一般地"
            Sekisetu = ""
            Tokyu = ""

        ElseIf Radio建物立地多雪.Checked = True Then
            Group建物重量.Enabled = False
            ' If this check changes the selection, the weight handler re-enables Radioベタ基礎. It is
            ' disabled again two lines down, so that line must stay after this one.
            Radio建物立地重建物.Checked = True

            ' Checking strip foundation raises the foundation handler, which selects 24 embedment,
            ' sets 30 bearing and spacing 273, and enables the bearing and spacing groups.
            Radio布基礎.Checked = True
            Radioベタ基礎.Enabled = False
            ' Single storey is set below, and in multi-snow areas it takes 24 embedment only.
            Radio基礎根入４５.Enabled = False
            Radio地耐力７０.Enabled = True
            Group建物立地等級.Enabled = True
            Radio建物立地等級１.Checked = True
            Group建物立地最深積雪.Enabled = True
            Radio建物立地雪１０.Checked = True
            Radio建物立地平家.Checked = True
            Chiiki = "多雪地区"
            Sekisetu = "1m"
            Tokyu = "等級１"

        End If
    End Sub
    ''' <summary>
    ''' A light building can only use a strip foundation. Choosing light forces Radio布基礎 and
    ''' disables the slab option. Choosing heavy makes the slab selectable again.
    ''' </summary>
    Private Sub Radio建物立地建物重量_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio建物立地重建物.CheckedChanged, Radio建物立地軽建物.CheckedChanged
        If Radio建物立地重建物.Checked = True Then
            TatemonoJuryo1 = "重い建物"
            Radioベタ基礎.Enabled = True

        ElseIf Radio建物立地軽建物.Checked = True Then
            TatemonoJuryo1 = "軽い建物"
            Radio布基礎.Checked = True
            Radioベタ基礎.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Sekisetu carries a depth only in the snow region. For example, 雪２０ with Chiiki "多雪地区" gives
    ''' "2m", while in any other region the value is emptied.
    ''' </summary>
    Private Sub Radio建物立地雪_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio建物立地雪１０.CheckedChanged, Radio建物立地雪２０.CheckedChanged

        If Radio建物立地雪１０.Checked = True Then
            If Chiiki = "多雪地区" Then
                Sekisetu = "1m"
            Else
                Sekisetu = ""
            End If


        ElseIf Radio建物立地雪２０.Checked = True Then
            If Chiiki = "多雪地区" Then
                Sekisetu = "2m"
            Else
                Sekisetu = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Grade 2 removes the 30 soil-bearing option and forces 50, while grade 1 makes 30 selectable
    ''' again. Tokyu, like Sekisetu, is non-empty only when Chiiki is "多雪地区".
    ''' </summary>
    Private Sub Radio建物立地等級_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio建物立地等級１.CheckedChanged, Radio建物立地等級２.CheckedChanged

        If Radio建物立地等級１.Checked = True Then
            Radio地耐力３０.Enabled = True
            If Chiiki = "多雪地区" Then
                Tokyu = "等級１"
            Else
                Tokyu = ""
            End If

        ElseIf Radio建物立地等級２.Checked = True Then

            Radio地耐力３０.Enabled = False
            Radio地耐力５０.Checked = True
            If Chiiki = "多雪地区" Then
                Tokyu = "等級２"
            Else
                Tokyu = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' The storey count changes different controls in each region. In the general region it only
    ''' switches the 70 bearing option. In the snow region a single storey forces 24 embedment and
    ''' two storeys force 45. The 胴差 display and size options are cleared and disabled for a single
    ''' storey and switched on for two storeys.
    ''' </summary>
    Private Sub Radio建物立地階建_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio建物立地平家.CheckedChanged, Radio建物立地２階.CheckedChanged
        If Radio建物立地平家.Checked = True Then
            If Chiiki = "一般地" Then
                Radio地耐力７０.Enabled = False
            ElseIf Chiiki = "多雪地区" Then
                Radio基礎根入２４.Checked = True
                Radio基礎根入２４.Enabled = True
                Radio基礎根入４５.Enabled = False
            End If
            Kaisu = "平家建"
            Check表示胴差.Checked = False
            Check表示胴差.Enabled = False
            Group胴差.Enabled = False
            Check胴差断１０５.Checked = False
            Check胴差断１２０.Checked = False

        ElseIf Radio建物立地２階.Checked = True Then
            If Chiiki = "一般地" Then
                Radio地耐力７０.Enabled = True
            ElseIf Chiiki = "多雪地区" Then
                Radio基礎根入２４.Enabled = False
                Radio基礎根入４５.Enabled = True
                Radio基礎根入４５.Checked = True
            End If
            Kaisu = "２階建"

            Check表示胴差.Checked = True
            Check表示胴差.Enabled = True
            Group胴差.Enabled = True
            Check胴差断１０５.Checked = True
            Check胴差断１２０.Checked = True
        End If

    End Sub


    ''' <summary>
    ''' Both foundation types reset embedment to 24 and disable the 12 and 45 options. A strip
    ''' foundation also resets bearing to 30 and spacing to 273 and enables those groups. A slab
    ''' foundation disables the bearing and spacing groups but leaves Chitairyoku and KisoKankaku at
    ''' their last values.
    ''' </summary>
    Private Sub Radio基礎_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio布基礎.CheckedChanged, Radioベタ基礎.CheckedChanged
        If Radio布基礎.Checked = True Then
            Radio基礎根入１２.Enabled = False
            Radio基礎根入２４.Enabled = True
            Radio基礎根入４５.Enabled = False
            Radio基礎根入２４.Checked = True

            KisoGata = "布基礎"
            Radio地耐力３０.Checked = True
            Group地耐力.Enabled = True
            Group基礎間隔.Enabled = True
            Radio基礎間隔２７３.Checked = True

        ElseIf Radioベタ基礎.Checked = True Then
            Radio基礎根入１２.Enabled = False
            Radio基礎根入２４.Enabled = True
            Radio基礎根入４５.Enabled = False
            Radio基礎根入２４.Checked = True
            KisoGata = "ベタ基礎"
            Group地耐力.Enabled = False
            Group基礎間隔.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' KisoHeight is stored as the string "30" or "40", not as a number.
    ''' </summary>
    Private Sub Radio基礎立上_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基礎立上３０.CheckedChanged, Radio基礎立上４０.CheckedChanged
        If Radio基礎立上３０.Checked = True Then
            KisoHeight = "30"
        ElseIf Radio基礎立上４０.Checked = True Then
            KisoHeight = "40"
        End If


    End Sub

    ''' <summary>
    ''' Neire is a string code for the embedment depth. It follows whichever radio is checked,
    ''' including changes made by the foundation, region and storey handlers.
    ''' </summary>
    Private Sub Radio基礎根入_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基礎根入１２.CheckedChanged, Radio基礎根入２４.CheckedChanged, Radio基礎根入４５.CheckedChanged
        If Radio基礎根入１２.Checked = True Then

            Neire = "12"

        ElseIf Radio基礎根入２４.Checked = True Then
            Neire = "24"


        ElseIf Radio基礎根入４５.Checked = True Then
            Neire = "45"


        End If
    End Sub

    Private Sub Radio基礎間隔_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基礎間隔２７３.CheckedChanged, Radio基礎間隔３６４.CheckedChanged, Radio基礎間隔４５５.CheckedChanged
        ' With KihonSunpo 91 the spans are 3, 4 or 5 modules of 0.91m (3 × 0.91 = 2.73). Otherwise
        ' 1.00m modules are used: 3.00, 4.00 or 5.00. The module handler calls this as well.
        If Radio基礎間隔２７３.Checked = True Then
            ' For example, 364 with KihonSunpo 91 gives "3.64m", and with any other KihonSunpo it
            ' gives "4.00m".
            If KihonSunpo = 91 Then
                KisoKankaku = "2.73m"
            Else
                KisoKankaku = "3.00m"
            End If


        ElseIf Radio基礎間隔３６４.Checked = True Then
            If KihonSunpo = 91 Then
                KisoKankaku = "3.64m"
            Else
                KisoKankaku = "4.00m"
            End If

        ElseIf Radio基礎間隔４５５.Checked = True Then
            If KihonSunpo = 91 Then
                KisoKankaku = "4.55m"
            Else
                KisoKankaku = "5.00m"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike most of the other selections, soil bearing is stored as a number (30, 50 or 70)
    ''' rather than as a label string.
    ''' </summary>
    Private Sub Radio地耐力_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio地耐力７０.CheckedChanged, Radio地耐力５０.CheckedChanged, Radio地耐力３０.CheckedChanged
        If Radio地耐力３０.Checked = True Then
            Chitairyoku = 30

        ElseIf Radio地耐力５０.Checked = True Then
            Chitairyoku = 50

        ElseIf Radio地耐力７０.Checked = True Then
            Chitairyoku = 70
        End If

    End Sub

    ''' <summary>
    ''' This handler and each member handler after it map a JAS/ungraded radio pair to one of the
    ''' same two literal strings, "JAS規格材" or "無等級材". Each one writes its own member's variable.
    ''' </summary>
    Private Sub Radio根太_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio根太ＪＡＳ.CheckedChanged, Radio根太無等級.CheckedChanged
        If Radio根太ＪＡＳ.Checked = True Then
            NetaKikaku = "JAS規格材"
        ElseIf Radio根太無等級.Checked = True Then
            NetaKikaku = "無等級材"
        End If
    End Sub


    Private Sub Radio床小梁_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床小梁ＪＡＳ.CheckedChanged, Radio床小梁無等級.CheckedChanged
        If Radio床小梁ＪＡＳ.Checked = True Then
            KobariKikaku = "JAS規格材"
        ElseIf Radio床小梁無等級.Checked = True Then
            KobariKikaku = "無等級材"
        End If
    End Sub

    Private Sub Radio床大梁_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio床大梁ＪＡＳ.CheckedChanged, Radio床大梁無等級.CheckedChanged
        If Radio床大梁ＪＡＳ.Checked = True Then
            OhbariKikaku = "JAS規格材"
        ElseIf Radio床大梁無等級.Checked = True Then
            OhbariKikaku = "無等級材"
        End If
    End Sub


    Private Sub Radio垂木_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂木ＪＡＳ.CheckedChanged, Radio垂木無等級.CheckedChanged
        If Radio垂木ＪＡＳ.Checked = True Then
            TarukiKikaku = "JAS規格材"
        ElseIf Radio垂木無等級.Checked = True Then
            TarukiKikaku = "無等級材"
        End If
    End Sub

    Private Sub Radio母屋棟_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio母屋棟ＪＡＳ.CheckedChanged, Radio母屋棟無等級.CheckedChanged
        If Radio母屋棟ＪＡＳ.Checked = True Then
            MoyaKikaku = "JAS規格材"
        ElseIf Radio母屋棟無等級.Checked = True Then
            MoyaKikaku = "無等級材"
        End If
    End Sub

    Private Sub Radio小屋梁_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio小屋梁ＪＡＳ.CheckedChanged, Radio小屋梁無等級.CheckedChanged
        If Radio小屋梁ＪＡＳ.Checked = True Then
            KoyahariKikaku = "JAS規格材"
        ElseIf Radio小屋梁無等級.Checked = True Then
            KoyahariKikaku = "無等級材"
        End If
    End Sub

    Private Sub Radio軒桁_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio軒桁ＪＡＳ.CheckedChanged, Radio軒桁無等級.CheckedChanged
        If Radio軒桁ＪＡＳ.Checked = True Then
            NokigetaKikaku = "JAS規格材"
        ElseIf Radio軒桁無等級.Checked = True Then
            NokigetaKikaku = "無等級材"
        End If
    End Sub


    Private Sub Radio胴差_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio胴差ＪＡＳ.CheckedChanged, Radio胴差無等級.CheckedChanged
        If Radio胴差ＪＡＳ.Checked = True Then
            DosasiKikaku = "JAS規格材"
        ElseIf Radio胴差無等級.Checked = True Then
            DosasiKikaku = "無等級材"
        End If
    End Sub


    ''' <summary>
    ''' Turns all six page-display check boxes on or off together. This includes the 胴差 box even
    ''' when a single-storey setting has disabled it, because a disabled check box can still be set
    ''' from code.
    ''' </summary>
    Private Sub Check全頁表示_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check全頁表示.CheckedChanged

        If Check全頁表示.Checked = True Then
            Check表示基礎.Checked = True
            Check表示根太小梁.Checked = True
            Check表示大梁垂木.Checked = True
            Check表示母屋小屋梁.Checked = True
            Check表示軒桁.Checked = True
            Check表示胴差.Checked = True

        Else
            Check表示基礎.Checked = False
            Check表示根太小梁.Checked = False
            Check表示大梁垂木.Checked = False
            Check表示母屋小屋梁.Checked = False
            Check表示軒桁.Checked = False
            Check表示胴差.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the KankyoSettei entries with defaults: window position 0,0, an empty data folder and
    ''' an empty printer entry, two numeric values, and the print font name. 環境設定読込 reads these
    ''' entries back.
    ''' </summary>
    Private Sub 初期環境設定()
        KankyoSettei(0) = "0"
        KankyoSettei(1) = "0"
        KankyoSettei(10) = ""
        KankyoSettei(20) = ""
        KankyoSettei(21) = 1
        KankyoSettei(22) = 0
        KankyoSettei(24) = ""
        KankyoSettei(25) = "ＭＳ ゴシック"

    End Sub
    ''' <summary>
    ''' Applies the stored settings. Val turns an empty or non-numeric entry into 0, so missing
    ''' position values place the form at the top-left corner. Entry 24 is not read here.
    ''' </summary>
    Private Sub 環境設定読込()
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)
    End Sub

    ''' <summary>
    ''' The header items and results are built before the print form opens. Show is modeless, so
    ''' this handler returns at once and leaves the tab control and toolbar disabled.
    ''' </summary>
    Private Sub ToolStrip印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click

        HyosiKomoku()
        KeisanKekka()

        TabControl1.Enabled = False
        ToolStrip1.Enabled = False

        insatu.Show()

    End Sub

    Private Sub ToolStrip新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click
        Dim msg As String
        Dim reply As Integer

        msg = "新規作成します。" & vbCr & "入力されたＤＡＴＡは、全てクリアします。" & vbCr & vbCr & "よろしいですか？"
        reply = MessageBox.Show(msg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        ' MessageBox.Show returns DialogResult.Yes, whose value equals vbYes, so the comparison
        ' works through the Integer reply.
        If reply = vbYes Then
            FileSinki()
        End If

    End Sub
    Private Sub ToolStrip読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip読込.Click
        Dim fname As String
        Dim shokiFolder As String = ""
        Dim returnbutton As DialogResult

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        TabControl1.Enabled = False
        ToolStrip1.Enabled = False

        ' Picks the starting folder: the last data folder if one is remembered, otherwise
        ' KihonFolder if it exists, otherwise My Documents.
        shokiFolder = KihonFolder
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(shokiFolder) Then
                OpenFileDialog1.InitialDirectory = shokiFolder
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE

        End If
        OpenFileDialog1.Filter = "部材Check用ファイル(*.bkbn)|*.bkbn"  ' * ワイルドカード
        OpenFileDialog1.FileName = ""

        returnbutton = OpenFileDialog1.ShowDialog()
        If returnbutton = Windows.Forms.DialogResult.OK Then
            ' FileSinki clears the current input before data_read loads the chosen file, so no
            ' values from the previous file carry over.
            FileSinki()
            data_read()


            DATADRIVE = ""
            ' Forward slashes become backslashes so the loop below splits on one separator. Each
            ' pass moves the leading segment, with its "\", from fname to DATADRIVE, for at most
            ' 11 passes. For example, "C:\data\a.bkbn" leaves DATADRIVE "C:\data\" and fname
            ' "a.bkbn".
            fname = Replace(OpenFileDialog1.FileName, "/", "\")
            For count As Integer = 0 To 10
                If InStr(fname, "\") <= 0 Then
                    Exit For
                End If

                DATADRIVE = DATADRIVE + Strings.Left(fname, InStr(fname, "\"))
                fname = Mid(fname, InStr(fname, "\") + 1)
            Next

            ' Drops the trailing backslash, so the folder is kept as "C:\data" while FileName
            ' keeps the bare file name.
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = fname
            ' The title uses Komoku(0) as it stands after the file has been read.
            Me.Text = "部材Ｃｈｅｃｋ５ ver" + VERSION + "　　" & Komoku(0)
        End If
        TabControl1.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click
        Dim returnbutton As DialogResult
        Dim shokiFolder As String = ""

        ' YukoKigenChk2 becomes True only when PswKakunin's check passes. Otherwise saving is
        ' refused before any dialog opens.
        If YukoKigenChk2 = False Then
            System.Windows.Forms.MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        SaveFileDialog1.OverwritePrompt = True
        ' The header items and results are rebuilt before the dialog opens, so savefile writes the
        ' current state.
        HyosiKomoku()
        KeisanKekka()

        TabControl1.Enabled = False
        ToolStrip1.Enabled = False
        shokiFolder = KihonFolder
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(shokiFolder) Then
                SaveFileDialog1.InitialDirectory = shokiFolder
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE

        End If
        SaveFileDialog1.Filter = "部材Check用ファイル(*.bkbn)|*.bkbn"  ' * ワイルドカード
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            If InStr(FileName, ".") > 0 Then
                ' Cuts the name at the first dot to suggest a name without extension. For example,
                ' "house.v2.bkbn" becomes "house".
                FileName = Strings.Left(FileName, InStr(FileName, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName

        End If

        returnbutton = SaveFileDialog1.ShowDialog()
        If returnbutton = Windows.Forms.DialogResult.OK Then
            savefile()
            Me.Text = "部材Ｃｈｅｃｋ５ ver" + VERSION + "　　" & Komoku(0)
        End If
        TabControl1.Enabled = True
        ToolStrip1.Enabled = True
    End Sub

    Private Sub Button設計者選択_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click

        ''設計者の選択
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        ' The designer form is modeless, so the toolbar and tab control stay disabled after this
        ' handler returns.
        sekeisya.Show()

    End Sub

    ''' <summary>
    ''' Reads a stored value from the registry under the three names that VsmTkb decodes, so VsmTkb
    ''' must run first. The stored value and abeKbPw are Base64-decoded. abeKbPw is then rebuilt by
    ''' turning each two-character chunk into a character code through ChrW, and it is overwritten
    ''' in place, so this decoding assumes a single run. The last three characters of the stored
    ''' value must equal the result.
    ''' </summary>
    Private Sub PswKakunin()
        Dim pw As Byte()

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
        If PASSWORD1 = "" Then
        Else
            pw = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw)

            pw = System.Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(pw)

            Dim zz As String = abeKbPw
            abeKbPw = ""
            For x As Integer = 1 To Len(zz) Step 2
                abeKbPw = abeKbPw & ChrW(Mid(zz, x, 2))
            Next



        End If

        ' Or evaluates both sides, but Strings.Right on an empty string returns an empty string,
        ' so an empty registry value does not throw. On failure a restrictions message is shown
        ' and YukoKigenChk2 is left unchanged.
        If PASSWORD1 = "" Or Strings.Right(PASSWORD1, 3) <> abeKbPw Then
            System.Windows.Forms.MessageBox.Show("体験版・一般壁量計算版の制限について" + vbCr + _
                               vbCr + _
                                                 "１．DATAの保存は出来ません。" + vbCr + _
                                                 "２．印刷は、プレビュー出来ますが、" + vbCr + _
                                                 "　　プリンターに印刷は、出来ません。", _
                                                 "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            YukoKigenChk2 = True
        End If

    End Sub
    Private Sub VsmTkb()

        Dim bt As Byte()
        Dim zz As String

        ''体験版・一般壁量計算版の判定
        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="

        ' Each registry name is Base64-decoded to UTF-8 text in place, replacing its encoded form.
        ' PswKakunin relies on these decoded names.
        zz = RG1REED
        bt = System.Convert.FromBase64String(zz)
        RG1REED = System.Text.Encoding.UTF8.GetString(bt)

        zz = RG2REED
        bt = System.Convert.FromBase64String(zz)
        RG2REED = System.Text.Encoding.UTF8.GetString(bt)


        zz = RG3REED
        bt = System.Convert.FromBase64String(zz)
        RG3REED = System.Text.Encoding.UTF8.GetString(bt)



    End Sub


End Class
