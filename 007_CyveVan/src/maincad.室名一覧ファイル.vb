' Loads the room-name list, the wall-rate notification text and two binary settings records from
' KihonFolder, and reads the three lines of YomikomiFileName into ZZ(0) to ZZ(2). Most loaders
' take a fresh number for the shared fileNO, read the file, and close it. If anything fails they
' close the file, warn the user, delete the file and fall back: the room list is rewritten from
' defaults and reread, the notification text is copied again from the startup folder, and the
' settings use their initializer routines. The form's Activated handler either brings a flagged
' child form to the front or redraws the active board. The Resize handler centers the panels and
' splits the side area between sub_bord and ShigutiMainBord.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.CompilerServices
Imports System.IO.File
Imports Microsoft.Office.Interop
Imports System.Device
Imports System.Device.Location

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File number shared by the room-list, notification and settings loaders; each takes a new
    ''' FreeFile value before opening and closes it on both the normal and the error path.
    ''' </summary>
    Dim fileNO As Integer

#Region "プログラム本体"

    ''室名一覧ファイル（デフォルトを作成）
    Private Sub 室名一覧ファイル１()
        ' The 29 default names are written only when the file is absent, so this routine never
        ' overwrites an existing list; the error paths delete the file first so that this call
        ' rebuilds it.
        If Dir$(KihonFolder & "\室名一覧.DAT") = "" Then
            fileNO = FreeFile()
            ' Output mode creates the file, and each PrintLine writes one name per line, which the
            ' readers below consume with LineInput.
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            PrintLine(fileNO, "玄関")
            PrintLine(fileNO, "ホール")
            PrintLine(fileNO, "廊下")
            PrintLine(fileNO, "縁側")
            PrintLine(fileNO, "和室")
            PrintLine(fileNO, "仏間")
            PrintLine(fileNO, "神棚")
            PrintLine(fileNO, "床の間")
            PrintLine(fileNO, "洋室")
            PrintLine(fileNO, "居間")
            PrintLine(fileNO, "主寝室")
            PrintLine(fileNO, "老人室")
            PrintLine(fileNO, "子供室")
            PrintLine(fileNO, "台所")
            PrintLine(fileNO, "食堂")
            PrintLine(fileNO, "便所")
            PrintLine(fileNO, "浴室")
            PrintLine(fileNO, "洗面")
            PrintLine(fileNO, "洗濯")
            PrintLine(fileNO, "脱衣")
            PrintLine(fileNO, "勝手口")
            PrintLine(fileNO, "蔵")
            PrintLine(fileNO, "倉庫")
            PrintLine(fileNO, "物置")
            PrintLine(fileNO, "押入")
            PrintLine(fileNO, "階段")
            PrintLine(fileNO, "吹抜")
            PrintLine(fileNO, "OH")
            PrintLine(fileNO, "ポーチ")
            FileClose(fileNO)
        End If
    End Sub

    ''室名一覧ファイル（読込）
    Private Sub 室名一覧ファイル２()
        On Error GoTo ErrTrap
BaseErr:
        Dim File As String = KihonFolder & "\室名一覧.DAT"
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)
        ' A blank item goes in ahead of the file's lines, so the 29-line default file yields 30
        ' items with index 0 empty.
        List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
        Exit Sub

ErrTrap:
        ' Any failure in opening or reading jumps here; the handle is closed before the file is
        ' deleted.
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの室名一覧ファイルを破棄し、" & vbCr & _
                        "デフォルトの室名一覧ファイルで読み込みます。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' After the delete, Dir$ in 室名一覧ファイル１ finds no file, so the defaults are written before
        ' the second read.
        System.IO.File.Delete(File)
        室名一覧ファイル１()
        ' The failed pass may already have added the blank item and some names, so the list is
        ' emptied before reloading.
        List室名一覧.Items.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)
        List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
    End Sub

    Private Sub 室名一覧ファイル３()
        On Error GoTo ErrTrap
BaseErr:
        Dim File As String = KihonFolder & "\室名一覧.DAT"
        Dim 部屋名 As String
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)
        While Not EOF(fileNO)
            部屋名 = LineInput(fileNO)
            ' Appends to whatever the box already holds, one name per line with a trailing CRLF;
            ' unlike the list loader, no blank entry is added.
            Text部屋名編集.Text = Text部屋名編集.Text & 部屋名 & vbCrLf

        End While
        FileClose(fileNO)
        Exit Sub

ErrTrap:
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの室名一覧ファイルを破棄し、" & vbCr & _
                        "デフォルトの室名一覧ファイルで読み込みます。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        System.IO.File.Delete(File)
        室名一覧ファイル１()
        ' Discards the names appended before the failure so the reload does not duplicate them.
        Text部屋名編集.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)

        While Not EOF(fileNO)
            部屋名 = LineInput(fileNO)
            Text部屋名編集.Text = Text部屋名編集.Text & 部屋名 & vbCrLf

        End While
        FileClose(fileNO)
    End Sub

    ''告示壁倍率ファイル
    Private Sub 告示壁倍率ファイル()
        On Error GoTo ErrTrap
BaseErr:
        Dim File As String
        Dim File2 As String
        ' The checkbox picks one of two notification files: File is the working copy under
        ' KihonFolder, and File2 is the copy beside the executable that is used to restore it.
        If Check枠組壁工法.Checked = True Then
            File = KihonFolder & "\平成13年国交告第1541号.txt"
            File2 = Application.StartupPath & "\平成13年国交告第1541号.txt"
        Else
            File = KihonFolder & "\昭和56年建告第1100号.txt"
            File2 = Application.StartupPath & "\昭和56年建告第1100号.txt"
        End If
        ' Cleared first so that a reload replaces the items instead of adding to them.
        List告示壁倍率.Items.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)
        While Not EOF(fileNO)
            List告示壁倍率.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
        Exit Sub

ErrTrap:
        FileClose(fileNO)
        MessageBox.Show("告示壁倍率ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの告示壁倍率ファイルを破棄し、" & vbCr & _
                        "デフォルトの告示壁倍率ファイルで読み込みます。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        System.IO.File.Delete(File)

        List告示壁倍率.Items.Clear()

        ' If the startup-folder copy is also missing, the list stays empty and loading stops here.
        If Dir(File2, FileAttribute.Normal) = "" Then
            MessageBox.Show("元の告示壁倍率ファイルがありません。" & vbCr & _
                            "作業を中止します。", "注意", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            ' The copy is made only when the working file is gone, which after the delete above is
            ' the usual case; the overwrite flag is set anyway.
            If Dir$(File) = "" Then
                System.IO.File.Copy(File2, File, True)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Input)
        While Not EOF(fileNO)
            List告示壁倍率.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
    End Sub

    ''環境設定
    Private Sub 環境設定ファイル()
        On Error GoTo ErrTrap
BaseErr:
        Dim File As String = KihonFolder & "\壁環境設定.dat"
        fileNO = FreeFile()
        ' Opened read-only in binary mode so that a single FileGet fills the KankyoSettei record
        ' from the start of the file; any failure goes to ErrTrap.
        FileOpen(fileNO, File, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, KankyoSettei)
        FileClose(fileNO)
        Exit Sub

ErrTrap:
        FileClose(fileNO)
        MessageBox.Show("環境設定ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの環境設定を破棄し、デフォルトの環境設定で読み込みます。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' The damaged file is removed and 初期環境設定 is called in place of the loaded record; nothing
        ' is written back here.
        System.IO.File.Delete(File)
        初期環境設定()
    End Sub

    ''地耐力環境設定ファイル
    Private Sub 地耐力環境設定ファイル()
        On Error GoTo ErrTrap
BaseErr:
        Dim File As String = KihonFolder & "\地耐力環境設定.dat"
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Binary, OpenAccess.Read)
        ' Same binary pattern as above, filling ChitairyokuKankyo.
        FileGet(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
        Exit Sub

ErrTrap:
        FileClose(fileNO)
        MessageBox.Show("地耐力環境設定ファイルに不具合が、生じています。" & vbCr & vbCr & _
                        "今までの地耐力環境設定を破棄し、" & vbCr & _
                        "デフォルトの地耐力環境設定で読み込みます。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Falls back to 初期地耐力環境設定 after removing the file.
        System.IO.File.Delete(File)
        初期地耐力環境設定()
    End Sub

    Private Sub 優先権()
        On Error GoTo ErrTrap

BaseErr:

        ' Blanked first so that any line not reached before a failure stays empty instead of
        ' keeping an earlier value.
        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""
        ' The file is made Normal for reading and set back to Hidden after closing; it uses the
        ' fixed file number 1 rather than FreeFile, so no other file may hold number 1 at that
        ' moment.
        SetAttr(YomikomiFileName, Microsoft.VisualBasic.FileAttribute.Normal)
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ZZ(0) = LineInput(1)

        ZZ(1) = LineInput(1)

        ZZ(2) = LineInput(1)

        FileClose(1)
        SetAttr(YomikomiFileName, Microsoft.VisualBasic.FileAttribute.Hidden)


        Exit Sub


ErrTrap:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & _
                        "削除します。" & vbCr & vbCr & _
                        "一旦、壁Ｃｈｅｃｋ５を終了します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' The file is deleted and YusenkenChk is set True, which is the only signal of the failure
        ' returned to the caller.
        System.IO.File.Delete(YomikomiFileName)
        YusenkenChk = True
        Return

    End Sub

    ''' <summary>
    ''' Reads the same three lines with the same failure handling as 優先権; only the warning text
    ''' differs.
    ''' </summary>
    Private Sub 優先権2()
        On Error GoTo ErrTrap


BaseErr:

        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""

        SetAttr(YomikomiFileName, Microsoft.VisualBasic.FileAttribute.Normal)
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ZZ(0) = LineInput(1)

        ZZ(1) = LineInput(1)

        ZZ(2) = LineInput(1)

        FileClose(1)
        SetAttr(YomikomiFileName, Microsoft.VisualBasic.FileAttribute.Hidden)


        Exit Sub


ErrTrap:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr & _
                        "優先権のファイル削除します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        System.IO.File.Delete(YomikomiFileName)
        YusenkenChk = True
        Return

    End Sub

#End Region


    Private Sub maincad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The flags are checked in order and the first one set wins: its form is brought forward
        ' and nothing is redrawn; when Sankozu is 100 no form is raised, and JGHyojiChk only
        ' exits.
        If HelpFormChk = True Then
            HelpForm.BringToFront()
            Exit Sub
        ElseIf VersionFormChk Then
            Versionaa.BringToFront()
            Exit Sub
        ElseIf SekeiFormChk Then
            sekeisya.BringToFront()
            Exit Sub
        ElseIf KeisanKekkaFormChk Then
            keisan_kekka.BringToFront()
            Exit Sub
        ElseIf KankyoFormChk Then
            kankyo.BringToFront()
            Exit Sub
        ElseIf SetugoKekkaFormChk Then
            SetugoKekka.BringToFront()
            Exit Sub
        ElseIf SankoFormChk Then
            If Sankozu <> 100 Then
                SankozuSansyo.BringToFront()
            End If
            Exit Sub
        ElseIf InsatuFormChk Then
            insatu.BringToFront()
            Exit Sub
        ElseIf JGHyojiChk Then
            Exit Sub
        End If


        ' When JikuHyoji is 0 the main board is tidied and redrawn in both modes; for 1 to 3,
        ' GamenSaiHyoji2 runs only in DXF mode, and otherwise sub_bord just gets focus; any other
        ' value does nothing.
        If DXF_HyojiChk Then
            If JikuHyoji = 0 Then
                ToriSinSeiri()
                GamenSaihyoji()
                main_bord.Focus()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
                GamenSaiHyoji2()
                sub_bord.Focus()
            End If
        Else
            If JikuHyoji = 0 Then
                ToriSinSeiri()
                GamenSaihyoji()
                main_bord.Focus()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
                sub_bord.Focus()
            End If
        End If
    End Sub

    Private Sub maincad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim sub_bord_height As Integer = 0
        ' Centers the progress panel; with a form width of 1000 and a panel width of 300, Left =
        ' Int(350) - 3 = 347.
        Panel進捗.Left = CInt(Int(((Me.Width - Panel進捗.Width) / 2) - 3))
        Panel進捗.Top = CInt(Int((Me.Height - Panel進捗.Height) / 2))
        ' The drag-drop panel is 30 narrower than the form; at width 1000 it is 970 wide, with
        ' Left = Int(15) - 8 = 7, and its Top is fixed at 55.
        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height
        Panelドラッグドロップ.Left = CInt(Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8)
        Panelドラッグドロップ.Top = 55
        If Group壁仕様.Visible = True Then
            If Button接合金物一覧.Visible Then
                ' Group壁仕様 goes 5 below GroupBox2 if it ends at least 5 above the button;
                ' otherwise it sits to the right of GroupBox2 at the same top.
                If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= Button接合金物一覧.Top - 5 Then
                    Group壁仕様.Left = GroupBox2.Left
                    Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
                Else
                    Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                    Group壁仕様.Top = GroupBox2.Top
                End If
            Else
                ' Without the button, the limit is the bottom edge of main_bord.
                If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= main_bord.Top + main_bord.Height Then
                    Group壁仕様.Left = GroupBox2.Left
                    Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
                Else
                    Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                    Group壁仕様.Top = GroupBox2.Top

                End If
            End If
        End If
        ' The area from the top of Panel座標面積 to the bottom of main_bord, less a 10-pixel gap, is
        ' halved; 611 gives 601 / 2 = 300.5, which CInt rounds to 300 for each board, and
        ' ShigutiMainBord starts 10 below sub_bord.
        sub_bord_height = main_bord.Top + main_bord.Height - Panel座標面積.Top
        sub_bord.Height = CInt((sub_bord_height - 10) / 2)
        ShigutiMainBord.Top = sub_bord.Top + sub_bord.Height + 10
        ShigutiMainBord.Height = CInt((sub_bord_height - 10) / 2)
        ' The active view is redrawn, and Panel筋かい表 is pinned to the top-right corner of that
        ' board.
        If JikuHyoji = 0 Then
            IdoHyojiChk = True
            GamenSaihyoji()
            Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = main_bord.Top
        ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
            GamenSaiHyoji2()
            Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = sub_bord.Top
        End If
    End Sub

End Class
