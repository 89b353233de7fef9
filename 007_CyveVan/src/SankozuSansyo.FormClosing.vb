' Restores the main window when this reference form closes, and builds a table of corner offsets
' for the selected floor. The closing handler saves the form's position (and, in mode 100, its
' height), syncs check marks on the main window's menus, re-enables its menus and input controls,
' clears shared flags and redraws. The shared value Sankozu selects the behaviour of the closing
' and resize handlers. Both radio buttons feed one handler, which marks the checked button and
' rebuilds the table through JusinGosinList.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so it is an Object; it is the single index used for every per-floor
    ''' array read in JusinGosinList.
    ''' </summary>
    Dim HyojiKaisu 'As Long
    Friend WithEvents Radio性能表示計算 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio一般計算 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label重剛心差Ｙ方向 As System.Windows.Forms.Label
    Friend WithEvents Label重剛心差Ｘ方向 As System.Windows.Forms.Label

    Private Sub SankozuSansyo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim TempSiyouKasyo As String = ""

        ' Modes 1, 10, 11 and 30 share one saved position in SankozuGamen(0) and (1). Mode 100
        ' saves its position in row 18 of KoFormSettei and its height in SankozuGamen2(2). Any
        ' other mode saves nothing.
        If Sankozu = 1 Or Sankozu = 10 Or Sankozu = 11 Or Sankozu = 30 Then '通り芯／解析モデル／変位図
            SankozuGamen(0) = Me.Left
            SankozuGamen(1) = Me.Top
        ElseIf Sankozu = 100 Then
            KoFormSettei(18, 0) = Me.Left '変数の備忘録ファイルへ書出す場合
            KoFormSettei(18, 1) = Me.Top '変数の備忘録ファイルへ書出す場合
            SankozuGamen2(2) = Me.Height '変数の備忘録ファイルへ書出す場合
        End If

        If Sankozu = 1 Then
            If SetugoKekkaHyoji = 1 Then maincad.直下壁柱ToolStripMenuItem.Checked = False
        ElseIf Sankozu = 10 Then '解析モデル図
            ' Exactly one of the three axis-name menu items ends up checked, chosen by MMM 1, 2 or
            ' 3; any other MMM leaves all three unchanged.
            If MMM = 1 Then
                maincad.デフォルトToolStripMenuItem.Checked = True
                maincad.環境設定内容ToolStripMenuItem.Checked = False
                maincad.任意軸名ToolStripMenuItem.Checked = False
            ElseIf MMM = 2 Then
                maincad.デフォルトToolStripMenuItem.Checked = False
                maincad.環境設定内容ToolStripMenuItem.Checked = True
                maincad.任意軸名ToolStripMenuItem.Checked = False
            ElseIf MMM = 3 Then
                maincad.デフォルトToolStripMenuItem.Checked = False
                maincad.環境設定内容ToolStripMenuItem.Checked = False
                maincad.任意軸名ToolStripMenuItem.Checked = True
            End If
        End If
        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when KOJIFOLDACount is above zero, so an empty
        ' history stays disabled.
        If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.通り芯編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.印刷ToolStripMenuItem.Enabled = True
        maincad.ツールToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        ' Processes pending window messages after the menus are re-enabled and before the panels,
        ' group boxes, toolstrip and board are re-enabled.
        Application.DoEvents()
        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True
        ' Clears the shared selection and open-form flags so the main window no longer treats this
        ' form as open.
        SuiheiyukaNo = 0
        SuiheiyukaNo2 = 0
        SankoFormChk = False '三views図チェック
        JGHyojiChk = False
        ' The save timer follows JidoHozonChk, so it runs again only when that flag is set.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True '保存 
        Else
            maincad.Timer2.Enabled = False '保存 
        End If
        ' The redraw runs last, after every flag above has been reset.
        maincad.GamenSaihyoji()

    End Sub

    '重量入力時のみサイズ変更可とする
    Private Sub SankozuSansyo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' A minimum size applies only in mode 100; other modes accept any size. For example,
        ' dragging to 700 wide snaps back to 785. The reassignment raises Resize again, but by
        ' then the width passes the check.
        If Sankozu = 100 Then
            If Me.Width < 785 Then
                Me.Width = 785
            End If
            If Me.Height < 290 Then
                Me.Height = 290
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the columns and rows on every call. The first column is 1 pixel wide and holds the
    ''' empty item text, so visible data starts at the position name. It is followed by an X/Y pair
    ''' for the JusinX/JusinY point and an X/Y pair for the rigidity point.
    ''' </summary>
    Private Sub JusinGosinList()
        ListView1.Items.Clear()
        ListView1.Columns.Clear()

        ListView1.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView1.Columns.Add("位置", 52, HorizontalAlignment.Center)
        ListView1.Columns.Add("Ｘ方向", 80, HorizontalAlignment.Right)
        ListView1.Columns.Add("Ｙ方向", 80, HorizontalAlignment.Right)
        ListView1.Columns.Add("Ｘ方向", 80, HorizontalAlignment.Right)
        ListView1.Columns.Add("Ｙ方向", 80, HorizontalAlignment.Right)

        ' Both branches fill the same four corners in the same order: X1/Y1, X1/Y2, X2/Y2, X2/Y1.
        ' They differ only in reading Seino_GosinX/Y instead of GosinX/Y. If neither button is
        ' checked, the list keeps only its headers and the labels are not updated.
        If Radio一般計算.Checked Then
            ListView1.Items.Add("")
            ListView1.Items.Item(0).SubItems.Add("左下角")
            ' Each cell is -(corner - point), which is the point minus the corner. For example,
            ' MaxWidthX1 = 1000 and JusinX = 4500 gives 3500, shown as "3,500". The format rounds
            ' to a whole number with thousands separators, and negative results keep their minus
            ' sign.
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(1).SubItems.Add("左上角")
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(2).SubItems.Add("右上角")
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(3).SubItems.Add("右下角")
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))

            ' The labels show the distance between the two points on each axis, ignoring
            ' direction. For example, JusinX 4500 and GosinX 4200 give "300", and swapping them
            ' also gives "300".
            Label重剛心差Ｘ方向.Text = Format(Math.Abs(JusinX(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")
            Label重剛心差Ｙ方向.Text = Format(Math.Abs(JusinY(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0")
        ElseIf Radio性能表示計算.Checked Then
            ListView1.Items.Add("")
            ListView1.Items.Item(0).SubItems.Add("左下角")
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - Seino_GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - Seino_GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(1).SubItems.Add("左上角")
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - Seino_GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - Seino_GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(2).SubItems.Add("右上角")
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - Seino_GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - Seino_GosinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Add("")
            ListView1.Items.Item(3).SubItems.Add("右下角")
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0")) '重量
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - Seino_GosinX(HyojiKaisu)), "###,##0")) '剛心
            ListView1.Items.Item(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - Seino_GosinY(HyojiKaisu)), "###,##0"))

            ' Same absolute difference as in the other branch, measured against Seino_GosinX/Y.
            Label重剛心差Ｘ方向.Text = Format(Math.Abs(JusinX(HyojiKaisu) - Seino_GosinX(HyojiKaisu)), "###,##0")
            Label重剛心差Ｙ方向.Text = Format(Math.Abs(JusinY(HyojiKaisu) - Seino_GosinY(HyojiKaisu)), "###,##0")
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the late-bound Tag: 0 for Radio一般計算
    ''' and 1 for Radio性能表示計算. A switch raises the event for the button losing the check as well as
    ''' the one gaining it. Both styles are reset first. Only a checked sender is given the Popup
    ''' style and goes on to rebuild the list. A Tag outside 0 and 1 skips the styling and rebuilds
    ''' the list directly.
    ''' </summary>
    Private Sub Radio一般計算_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio一般計算.CheckedChanged, Radio性能表示計算.CheckedChanged

        Radio一般計算.FlatStyle = FlatStyle.Standard
        Radio性能表示計算.FlatStyle = FlatStyle.Standard
        Select Case sender.tag
            Case 0
                If Not Radio一般計算.Checked Then Exit Sub
                Radio一般計算.FlatStyle = FlatStyle.Popup
            Case 1
                If Not Radio性能表示計算.Checked Then Exit Sub
                Radio性能表示計算.FlatStyle = FlatStyle.Popup
        End Select
        JusinGosinList()

    End Sub

End Class
