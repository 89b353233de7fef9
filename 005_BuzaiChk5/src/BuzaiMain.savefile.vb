' Saves and restores the form's project input as one binary file of 411 Object slots, and keeps
' two module-level settings in step with radio buttons. savefile copies the text boxes,
' module-level settings and radio and check box states into fixed slot numbers and writes the
' array with FilePut. data_read reads an array of the same size with FileGet and copies each slot
' back to the same control or variable. Both methods must use identical indices and array size,
' because the file stores only values in order and no field names. The two CheckedChanged handlers
' set KihonSunpo and YaneSiage from the selected option, and they also run while data_read sets
' the radio buttons.
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    Private Sub savefile()
        ' The array has slots 0 to 410, and slots that are never assigned stay Nothing but are
        ' still written, so each value's position comes from its index and not from the order of
        ' assignment.
        Dim Komokui(-1 + 411) As Object, i As Integer
        Dim drivel, PATH, Tempfile As String
        Dim Readfile As String
        drivel = ""
        PATH = ""
        Readfile = ""
        Tempfile = ""

        ' Header slots 0, 1, 5 and 6 are written on every save, but data_read never reads them
        ' back.
        Komokui(0) = "部材Ｃｈｅｃｋ５" : Komokui(1) = VERSION
        Komokui(5) = "sample_user" : Komokui(6) = "Copyright(C) Taro_Example"

        ' Komoku is filled from the text boxes first and then copied into the file slots, so after
        ' a save it also holds the current text.
        Komoku(0) = Text工事名称.Text
        Komoku(8) = Text工事場所.Text : Komoku(9) = Text提出年月日.Text
        Komoku(1) = Text設計郵便番号.Text : Komoku(2) = Text設計住所１.Text
        Komoku(6) = Text設計事務所登録.Text : Komoku(3) = Text設計事務所名１.Text
        Komoku(7) = Text設計資格.Text : Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話番号.Text : Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事務所名２.Text
        ' Komoku 0 to 9 go to slots 10 to 19, and Komoku 10 and 11 go to slots 8 and 9; for
        ' example Text設計氏名 in Komoku(4) lands in slot 14, and data_read reverses exactly this
        ' mapping.
        For i = 0 To 9
            Komokui(10 + i) = Komoku(i)
        Next i
        Komokui(8) = Komoku(10) : Komokui(9) = Komoku(11)

        ' Slots 21 to 43 hold module-level setting variables as they are; Object slots keep
        ' whatever type those variables carry.
        Komokui(21) = Kaisu : Komokui(22) = Chiiki : Komokui(23) = TatemonoJuryo1

        Komokui(24) = Tokyu : Komokui(25) = KisoGata : Komokui(26) = Neire
        Komokui(27) = KisoHeight
        Komokui(28) = Chitairyoku : Komokui(29) = KihonSunpo : Komokui(30) = KisoKankaku
        Komokui(31) = Sekisetu
        Komokui(32) = NetaKikaku : Komokui(33) = TarukiKikaku
        Komokui(34) = ChiikiMokuzai : Komokui(35) = SekisetuMokuzai : Komokui(36) = TokyuMokuzai
        Komokui(37) = YaneSiage
        Komokui(38) = KobariKikaku : Komokui(39) = OhbariKikaku : Komokui(40) = MoyaKikaku
        Komokui(41) = KoyahariKikaku : Komokui(42) = NokigetaKikaku
        Komokui(43) = DosasiKikaku

        '--- 選択肢データ  --------------
        Komokui(80) = Radio建物立地平家.Checked : Komokui(81) = Radio建物立地２階.Checked

        ' Each option group gets its own block starting at a multiple of five, with one Boolean
        ' per button, so a group can be read back button by button.
        Komokui(85) = Radio建物立地一般.Checked : Komokui(86) = Radio建物立地多雪.Checked
        Komokui(90) = Radio建物立地重建物.Checked : Komokui(91) = Radio建物立地軽建物.Checked
        Komokui(95) = Radio建物立地等級１.Checked : Komokui(96) = Radio建物立地等級２.Checked

        Komokui(100) = Radio布基礎.Checked : Komokui(101) = Radioベタ基礎.Checked
        Komokui(105) = Radio基礎根入１２.Checked : Komokui(106) = Radio基礎根入２４.Checked
        Komokui(107) = Radio基礎根入４５.Checked
        Komokui(110) = Radio基礎立上３０.Checked : Komokui(111) = Radio基礎立上４０.Checked
        Komokui(115) = Radio地耐力３０.Checked : Komokui(116) = Radio地耐力５０.Checked
        Komokui(117) = Radio地耐力７０.Checked
        Komokui(120) = RadioＭ９１.Checked : Komokui(121) = RadioＭ１００.Checked
        Komokui(125) = Radio基礎間隔２７３.Checked : Komokui(126) = Radio基礎間隔３６４.Checked
        Komokui(127) = Radio基礎間隔４５５.Checked

        Komokui(130) = Radio建物立地雪１０.Checked : Komokui(131) = Radio建物立地雪２０.Checked

        Komokui(135) = Radio根太ＪＡＳ.Checked : Komokui(136) = Radio根太無等級.Checked
        Komokui(140) = Radio垂木ＪＡＳ.Checked : Komokui(141) = Radio垂木無等級.Checked
        Komokui(145) = Radio木材算定一般地区.Checked : Komokui(146) = Radio木材算定多雪地区.Checked
        Komokui(150) = Radio木材算定雪０５.Checked : Komokui(151) = Radio木材算定雪１０.Checked
        Komokui(152) = Radio木材算定雪１５.Checked : Komokui(153) = Radio木材算定雪２０.Checked
        Komokui(155) = Radio木材算定等級１.Checked : Komokui(156) = Radio木材算定等級２.Checked

        Komokui(160) = Radioスレート葺.Checked : Komokui(161) = Radio瓦葺.Checked

        Komokui(165) = Radio床小梁ＪＡＳ.Checked : Komokui(166) = Radio床小梁無等級.Checked
        Komokui(170) = Radio床大梁ＪＡＳ.Checked : Komokui(171) = Radio床大梁無等級.Checked
        Komokui(175) = Radio母屋棟ＪＡＳ.Checked : Komokui(176) = Radio母屋棟無等級.Checked
        Komokui(180) = Radio小屋梁ＪＡＳ.Checked : Komokui(181) = Radio小屋梁無等級.Checked
        Komokui(185) = Radio軒桁ＪＡＳ.Checked : Komokui(186) = Radio軒桁無等級.Checked
        Komokui(190) = Radio胴差ＪＡＳ.Checked : Komokui(191) = Radio胴差無等級.Checked
        '----- ﾁｪｯｸﾎﾞｯｸｽ ------------
        Komokui(290) = Check根太３０３.Checked : Komokui(291) = Check根太４５５.Checked
        ' Check box states use blocks starting at multiples of ten, from 290 to 401, which leaves
        ' slots 192 to 289 unset.
        Komokui(300) = Check根太断４５.Checked
        Komokui(301) = Check根太断６０.Checked : Komokui(302) = Check根太断７５.Checked
        Komokui(303) = Check根太断９０.Checked : Komokui(304) = Check根太断１０５.Checked
        Komokui(305) = Check根太断１２０.Checked
        Komokui(310) = Check垂木断４５.Checked
        Komokui(311) = Check垂木断６０.Checked : Komokui(312) = Check垂木断７５.Checked
        Komokui(313) = Check垂木断９０.Checked : Komokui(314) = Check垂木断１０５.Checked
        Komokui(315) = Check垂木断１２０.Checked
        Komokui(320) = Check表示基礎.Checked : Komokui(321) = Check表示根太小梁.Checked
        Komokui(322) = Check表示大梁垂木.Checked : Komokui(323) = Check表示母屋小屋梁.Checked
        Komokui(324) = Check表示軒桁.Checked : Komokui(325) = Check表示胴差.Checked
        Komokui(330) = Check床小梁９１０.Checked : Komokui(331) = Check床小梁１３６５.Checked
        Komokui(332) = Check床小梁１８２０.Checked
        Komokui(340) = Check床小梁断１０５.Checked : Komokui(341) = Check床小梁断１２０.Checked
        Komokui(350) = Check床大梁２７３０.Checked : Komokui(351) = Check床大梁３６４０.Checked
        Komokui(352) = Check床大梁４５５０.Checked
        Komokui(360) = Check床大梁断１０５.Checked : Komokui(361) = Check床大梁断１２０.Checked
        Komokui(370) = Check小屋梁断１０５.Checked : Komokui(371) = Check小屋梁断１２０.Checked
        Komokui(380) = Check全頁表示.Checked
        Komokui(390) = Check軒桁断１０５.Checked : Komokui(391) = Check軒桁断１２０.Checked
        Komokui(400) = Check胴差断１０５.Checked : Komokui(401) = Check胴差断１２０.Checked
        PATH = ""
        PATH = SaveFileDialog1.FileName

        DATADRIVE = ""
        Dim fwork As String
        ' Forward slashes are turned into backslashes so the split below only has to look for one
        ' separator.
        fwork = Replace(SaveFileDialog1.FileName, "/", "\")
        '+++++++++++++  データのドライブとファイル名に分離
        For i = 0 To 10
            ' Each pass moves one leading folder and its backslash into DATADRIVE; for C:\a\b.dat
            ' the first pass gives C:\ and a\b.dat, the second gives C:\a\ and b.dat, and the
            ' third exits.
            If InStr(fwork, "\") <= 0 Then Exit For
            DATADRIVE = DATADRIVE & Strings.Left(fwork, InStr(fwork, "\"))
            fwork = Mid(fwork, InStr(fwork, "\") + 1)
        Next
        ' Drops the trailing backslash, so the example above leaves DATADRIVE as C:\a.
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
        ' GetFileName takes the last segment even if more than 11 folders left backslashes in
        ' fwork.
        FileName = System.IO.Path.GetFileName(fwork)

        Tempfile = Dir(PATH)
        ' Dir returns an empty string when nothing matches, so an existing file at the target path
        ' is deleted before anything is written.
        If Tempfile <> "" Then Kill(PATH)
        drivel = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
        ' If the user's Templates folder exists, the data is written there under the same file
        ' name, copied to PATH and the temporary copy is deleted; otherwise it is written straight
        ' to PATH.
        If System.IO.Directory.Exists(drivel) = True Then
            drivel = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" + FileName
            ' File number 1 is fixed here and in data_read, so no other file may be open on number
            ' 1 while this runs.
            FileOpen(1, drivel, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, Komokui)
            FileClose(1)
            FileCopy(drivel, PATH)
            Kill(drivel)
        Else
            FileOpen(1, PATH, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, Komokui)
            FileClose(1)
        End If
    End Sub

    Private Sub data_read()
        Dim PATH As String
        Dim i As Integer
        Dim Komokui(-1 + 411) As Object

        Cursor.Current = Cursors.WaitCursor
        PATH = ""
        PATH = OpenFileDialog1.FileName
        ' A missing file shows the warning and returns before any control or variable is changed.
        If Dir(PATH) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        ' Finally closes file number 1 even when FileGet throws, and the exception still
        ' propagates to the caller.
        Try
            ' FileGet fills the array in place, so its 411 length must match what savefile wrote.
            FileGet(1, Komokui)
        Finally
            FileClose(1)
        End Try

        ' Reverses savefile's mapping: slots 8 and 9 go back to Komoku 10 and 11, and slots 10 to
        ' 19 go back to Komoku 0 to 9.
        Komoku(10) = Komokui(8) : Komoku(11) = Komokui(9)
        For i = 0 To 9
            Komoku(i) = Komokui(10 + i)
        Next i
        Text工事名称.Text = Komoku(0)
        Text工事場所.Text = Komoku(8) : Text提出年月日.Text = Komoku(9)
        Text設計郵便番号.Text = Komoku(1) : Text設計住所１.Text = Komoku(2)
        Text設計事務所登録.Text = Komoku(6) : Text設計事務所名１.Text = Komoku(3)
        Text設計資格.Text = Komoku(7) : Text設計氏名.Text = Komoku(4)
        Text設計電話番号.Text = Komoku(5) : Text設計住所２.Text = Komoku(10)
        Text設計事務所名２.Text = Komoku(11)


        ' Module-level settings are restored before any radio button, so they already hold the
        ' file's values when the handlers below fire.
        Kaisu = Komokui(21) : Chiiki = Komokui(22) : TatemonoJuryo1 = Komokui(23)
        Tokyu = Komokui(24) : KisoGata = Komokui(25) : Neire = Komokui(26)
        KisoHeight = Komokui(27)
        Chitairyoku = Komokui(28) : KihonSunpo = Komokui(29) : KisoKankaku = Komokui(30)
        Sekisetu = Komokui(31)
        NetaKikaku = Komokui(32) : TarukiKikaku = Komokui(33)
        ChiikiMokuzai = Komokui(34) : SekisetuMokuzai = Komokui(35) : TokyuMokuzai = Komokui(36)
        YaneSiage = Komokui(37)
        KobariKikaku = Komokui(38) : OhbariKikaku = Komokui(39) : MoyaKikaku = Komokui(40)
        KoyahariKikaku = Komokui(41) : NokigetaKikaku = Komokui(42)
        DosasiKikaku = Komokui(43)
        '-------------  選択肢データ ----------------------------------
        Radio建物立地一般.Checked = Komokui(85) : Radio建物立地多雪.Checked = Komokui(86)
        Radio建物立地平家.Checked = Komokui(80) : Radio建物立地２階.Checked = Komokui(81)

        Radio建物立地重建物.Checked = Komokui(90) : Radio建物立地軽建物.Checked = Komokui(91)
        Radio建物立地等級１.Checked = Komokui(95) : Radio建物立地等級２.Checked = Komokui(96)

        Radio布基礎.Checked = Komokui(100) : Radioベタ基礎.Checked = Komokui(101)
        Radio基礎根入１２.Checked = Komokui(105)
        Radio基礎根入２４.Checked = Komokui(106) : Radio基礎根入４５.Checked = Komokui(107)
        Radio基礎立上３０.Checked = Komokui(110) : Radio基礎立上４０.Checked = Komokui(111)
        Radio地耐力３０.Checked = Komokui(115)
        Radio地耐力５０.Checked = Komokui(116) : Radio地耐力７０.Checked = Komokui(117)
        ' Setting Checked raises CheckedChanged when the value changes, so
        ' Radioモジュール_CheckedChanged runs here and can reassign KihonSunpo after slot 29 was
        ' loaded.
        RadioＭ９１.Checked = Komokui(120) : RadioＭ１００.Checked = Komokui(121)
        Radio基礎間隔２７３.Checked = Komokui(125) : Radio基礎間隔３６４.Checked = Komokui(126)
        Radio基礎間隔４５５.Checked = Komokui(127)

        Radio建物立地雪１０.Checked = Komokui(130) : Radio建物立地雪２０.Checked = Komokui(131)

        Radio根太ＪＡＳ.Checked = Komokui(135) : Radio根太無等級.Checked = Komokui(136)
        Radio垂木ＪＡＳ.Checked = Komokui(140) : Radio垂木無等級.Checked = Komokui(141)
        Radio木材算定一般地区.Checked = Komokui(145) : Radio木材算定多雪地区.Checked = Komokui(146)
        Radio木材算定雪０５.Checked = Komokui(150) : Radio木材算定雪１０.Checked = Komokui(151)
        Radio木材算定雪１５.Checked = Komokui(152) : Radio木材算定雪２０.Checked = Komokui(153)
        Radio木材算定等級１.Checked = Komokui(155) : Radio木材算定等級２.Checked = Komokui(156)
        ' Likewise Radio屋根葺材料_CheckedChanged can reassign YaneSiage here after slot 37 was loaded.
        Radioスレート葺.Checked = Komokui(160) : Radio瓦葺.Checked = Komokui(161)
        Radio床小梁ＪＡＳ.Checked = Komokui(165) : Radio床小梁無等級.Checked = Komokui(166)
        Radio床大梁ＪＡＳ.Checked = Komokui(170) : Radio床大梁無等級.Checked = Komokui(171)
        Radio母屋棟ＪＡＳ.Checked = Komokui(175) : Radio母屋棟無等級.Checked = Komokui(176)
        Radio小屋梁ＪＡＳ.Checked = Komokui(180) : Radio小屋梁無等級.Checked = Komokui(181)
        Radio軒桁ＪＡＳ.Checked = Komokui(185) : Radio軒桁無等級.Checked = Komokui(186)
        Radio胴差ＪＡＳ.Checked = Komokui(190) : Radio胴差無等級.Checked = Komokui(191)
        '+++++++++++++++++++++++++++++++++++  ﾁｪｯｸﾎﾞｯｸｽ ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Check根太３０３.Checked = Komokui(290) : Check根太４５５.Checked = Komokui(291)
        ' Check box slots follow savefile's blocks of ten; a slot that was never set reads back as
        ' Nothing, which converts to False.
        Check根太断４５.Checked = Komokui(300)
        Check根太断６０.Checked = Komokui(301) : Check根太断７５.Checked = Komokui(302)
        Check根太断９０.Checked = Komokui(303) : Check根太断１０５.Checked = Komokui(304)
        Check根太断１２０.Checked = Komokui(305)

        Check垂木断４５.Checked = Komokui(310)
        Check垂木断６０.Checked = Komokui(311) : Check垂木断７５.Checked = Komokui(312)
        Check垂木断９０.Checked = Komokui(313) : Check垂木断１０５.Checked = Komokui(314)
        Check垂木断１２０.Checked = Komokui(315)

        Check表示基礎.Checked = Komokui(320) : Check表示根太小梁.Checked = Komokui(321)
        Check表示大梁垂木.Checked = Komokui(322) : Check表示母屋小屋梁.Checked = Komokui(323)
        Check表示軒桁.Checked = Komokui(324) : Check表示胴差.Checked = Komokui(325)

        Check床小梁９１０.Checked = Komokui(330) : Check床小梁１３６５.Checked = Komokui(331)
        Check床小梁１８２０.Checked = Komokui(332)
        Check床小梁断１０５.Checked = Komokui(340) : Check床小梁断１２０.Checked = Komokui(341)

        Check床大梁２７３０.Checked = Komokui(350) : Check床大梁３６４０.Checked = Komokui(351)
        Check床大梁４５５０.Checked = Komokui(352)
        Check床大梁断１０５.Checked = Komokui(360) : Check床大梁断１２０.Checked = Komokui(361)
        Check小屋梁断１０５.Checked = Komokui(370) : Check小屋梁断１２０.Checked = Komokui(371)
        Check全頁表示.Checked = Komokui(380)

        Check軒桁断１０５.Checked = Komokui(390) : Check軒桁断１２０.Checked = Komokui(391)
        Check胴差断１０５.Checked = Komokui(400) : Check胴差断１２０.Checked = Komokui(401)

    End Sub

    ''' <summary>
    ''' Runs for both buttons, for the one being unchecked as well as the one being checked, and
    ''' each time branches on which button is currently checked, so the result is the same either
    ''' way; if neither is checked nothing changes.
    ''' </summary>
    Private Sub Radioモジュール_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioＭ９１.CheckedChanged, RadioＭ１００.CheckedChanged
        If RadioＭ９１.Checked Then
            Radio基礎間隔２７３.Text = "２．７３ｍ以内" : Radio基礎間隔３６４.Text = "３．６４ｍ以内"
            Radio基礎間隔４５５.Text = "４．５５ｍ以内"
            ' The 91 module labels are fractions and multiples of 0.91 m, for example 0.455 m is
            ' half of it and 2.730 m is three times it.
            Check根太３０３.Text = "0.303 m" : Check根太４５５.Text = "0.455 m"
            Check床小梁９１０.Text = "0.910 m" : Check床小梁１３６５.Text = "1.365 m"
            Check床小梁１８２０.Text = "1.820 m"

            Check床大梁２７３０.Text = "2.730 m" : Check床大梁３６４０.Text = "3.640 m"
            Check床大梁４５５０.Text = "4.550 m"
            ' KihonSunpo is set before the call so the spacing handler sees the new module.
            KihonSunpo = 91 : Radio基礎間隔_CheckedChanged(sender, e)

        ElseIf RadioＭ１００.Checked Then
            ' The 100 module scales each label to a 1.00 m base, so 2.73 m becomes 3.00 m and
            ' 0.303 m becomes 0.333 m.
            Radio基礎間隔２７３.Text = "３．００ｍ以内" : Radio基礎間隔３６４.Text = "４．００ｍ以内"
            Radio基礎間隔４５５.Text = "５．００ｍ以内"
            Check根太３０３.Text = "0.333 m" : Check根太４５５.Text = "0.500 m"
            Check床小梁９１０.Text = "1.000 m" : Check床小梁１３６５.Text = "1.500 m"
            Check床小梁１８２０.Text = "2.000 m"

            Check床大梁２７３０.Text = "3.000 m" : Check床大梁３６４０.Text = "4.000 m"
            Check床大梁４５５０.Text = "5.000 m"
            KihonSunpo = 100 : Radio基礎間隔_CheckedChanged(sender, e)
        End If


    End Sub

    ''' <summary>
    ''' YaneSiage, saved in slot 37, follows the selected roofing button and is left unchanged when
    ''' neither button is checked.
    ''' </summary>
    Private Sub Radio屋根葺材料_CheckedChanged(sender As Object, e As EventArgs) Handles Radio瓦葺.CheckedChanged, Radioスレート葺.CheckedChanged

        If Radioスレート葺.Checked Then
            YaneSiage = "石綿ｽﾚｰﾄ葺"
        ElseIf Radio瓦葺.Checked Then
            YaneSiage = "瓦葺"
        End If
    End Sub
End Class
