' Dialog for print settings and the printed cover page, tied to the main window NetuMain and to
' shared settings. On load it fills the printer list and restores the saved printer, paper source,
' font and date choices from globals. Choosing a printer reloads its paper sources into two lists
' kept in the same order: a hidden list of PaperSource objects and a combo of their display names.
' On closing, the choices are written back into KankyoSettei slots 20, 21, 22, 24 and 25, and the
' main window's controls are enabled again. 表紙作成 draws the cover page in millimetres using shared
' layout variables (PLeft, PTop, InjiTop, W) and the Komoku text fields.
Option Strict Off
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the dialog 110 and 75 pixels right of and below the main window's top-left
        ' corner.
        Me.Left = NetuMain.Left + 110
        Me.Top = NetuMain.Top + 75

        ' Stays True while the dialog is open; FormClosing sets it back to False.
        InsatuFormChk = True

        PrintPreviewDialog1.Icon = Me.Icon

        プリンター列挙List.Items.Clear()

        ' Printer names go into a helper list first and are then copied into the combo as strings.
        ' The helper list is cleared afterwards, so it is empty between uses.
        Dim S As Object
        Dim P As String

        For Each P In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(P)
        Next

        For i = 0 To プリンター列挙List.Items.Count - 1
            S = プリンター列挙List.Items.Item(i).ToString
            Comboプリンター.Items.Add(S)
        Next
        プリンター列挙List.Items.Clear()

        ' When this changes the printer text, the printer handler runs and clears Combo給紙.Text.
        ' The saved paper source is therefore restored on the next line, after that handler has
        ' run.
        Comboプリンター.Text = Pinsatu
        Combo給紙.Text = KankyoSettei(24)

        ' Only this exact name selects Gothic; any other value, including empty, selects Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If


        ' DATEinsatu 0 selects date and time and 1 selects date only. Other values leave both
        ' radios unchanged. When date printing is off, DATEinsatu becomes 99, and FormClosing
        ' saves that into slot 22.
        If DATEinsatuCHK = 1 Then
            Dim 記録日付 As Integer = DATEinsatu
            Check日付印刷.Checked = True
            If 記録日付 = 0 Then
                Radio日時.Checked = True
            ElseIf 記録日付 = 1 Then
                Radio日付.Checked = True
            End If
        Else
            Check日付印刷.Checked = False
            Group日付印刷.Enabled = False
            Radio日時.Checked = False
            Radio日付.Checked = False
            DATEinsatu = 99
        End If

        ' Both checkboxes are ticked on every open, whatever was chosen before.
        Check表紙.Checked = True
        Check温熱環境.Checked = True

        ' An empty printer name only shows a warning; the dialog still opens.
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが設定されていません。" + vbCr + vbCr + "プレビューする場合でも、プリンターの設定が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub insatu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        KankyoSettei(20) = Comboプリンター.Text
        ' Pinsatu is read back from slot 20 so the global and the stored setting hold the same
        ' name.
        Pinsatu = KankyoSettei(20)

        KankyoSettei(21) = CStr(DATEinsatuCHK)
        KankyoSettei(22) = CStr(DATEinsatu)

        KankyoSettei(24) = Combo給紙.Text
        KankyoSettei(25) = InsatuFont

        ' This re-enables the main window's tab control and toolbar.
        NetuMain.TabControl1.Enabled = True
        NetuMain.ToolStrip1.Enabled = True
        InsatuFormChk = False
    End Sub


    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged
        ' Setting PrinterName makes PaperSources below list the trays of this printer.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        給紙SUBList.Items.Clear()
        ' Both lists are cleared so no paper sources from the previous printer remain.
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""

        Dim S As PaperSource

        ' The PaperSource objects are kept in 給紙SUBList in the same order as the names in the
        ' combo. This lets the combo's index select the matching object.
        For Each S In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(S)
        Next

        Dim X As String
        For i = 0 To 給紙SUBList.Items.Count - 1
            X = 給紙SUBList.Items.Item(i).ToString
            ' PaperSource.ToString gives "[PaperSource name Kind=kind]". For "[PaperSource Tray 1
            ' Kind=Upper]", this step leaves "Tray 1 Kind=Upper]". The next two steps reduce it to
            ' "Tray 1", so parsing depends on the "Kind=" marker being present.
            X = Mid(X, InStr(X, " ") + 1)
            X = Microsoft.VisualBasic.Left(X, InStr(X, "Kind=") - 1)
            X = Trim(X)
            Combo給紙.Items.Add(X)
        Next

    End Sub

    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged
        ' If the combo index is -1 or past the end of the list, nothing matches and 給紙SUBList
        ' keeps its previous selection.
        For i = 0 To 給紙SUBList.Items.Count - 1
            ' Both lists hold the paper sources in the same order, so the one at the combo's
            ' index is chosen.
            If i = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws the cover page on g. It also leaves its last values in the shared variables PLeft,
    ''' PTop, InjiTop and W.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As Graphics)

        Dim p As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) 'Penを作成

        Dim fontSize As Single = 20

        Dim myFont As New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim rect As Rectangle
        Dim fX As Single
        Dim fY As Single
        Dim sf As New StringFormat()
        Dim fPoint(4) As Single


        'この行で単位をmmに変える
        g.PageUnit = GraphicsUnit.Millimeter

        ' If PrOffsetX is 3, PLeft is 17, so PLeft + PrOffsetX stays at 20 for any offset up to 5.
        ' Above 5, PLeft is fixed at 15. The vertical margin works the same way with 15 and 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        '印刷日付を出力
        W = DATEprint

        fontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        fX = PLeft
        ' The print date sits 10 mm above PTop, inside the top margin.
        fY = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, fX, fY)


        '黒枠を描く
        rect.X = PLeft + 31
        ' Rectangle stores integers, and with Option Strict Off a fractional PLeft is rounded to
        ' whole millimetres. A black box is drawn 1 mm down and right, and a white box with a 0.3
        ' mm border is drawn over it, which forms a shadow. A thin inner frame follows 1 mm
        ' inside.
        rect.Y = PTop + 31
        rect.Width = 119
        rect.Height = 29
        g.FillRectangle(Brushes.Black, rect)
        rect.X = PLeft + 30
        rect.Y = PTop + 30
        rect.Width = 119
        rect.Height = 29
        g.FillRectangle(Brushes.White, rect)
        p.Width = 0.3
        g.DrawRectangle(p, rect)

        rect.X = PLeft + 31
        rect.Y = PTop + 31
        rect.Width = 117
        rect.Height = 27

        p.Width = 0.1

        g.DrawRectangle(p, rect)


        '"温熱環境"を出力
        fontSize = 20
        ' Each font change disposes the previous Font before a new one is created.
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)

        W = "温　熱　環　境"

        ' A layout width of 5000 keeps the text on one line, so SZ.Width is its full width.
        Dim SZ As SizeF = g.MeasureString(W, myFont, 5000, sf)

        ' Centres the text in a 180 mm column; a 60 mm wide title starts at PLeft + 60. fY puts
        ' its middle at PTop + 40, which is the centre of the frame that spans PTop + 30 to + 59.
        fX = PLeft + ((180 - SZ.Width) / 2)
        fY = PTop + 40 - (SZ.Height / 2)

        g.DrawString(W, myFont, Brushes.Black, fX, fY)


        'サブタイトルを出力
        fontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)

        W = "温熱Ｃｈｅｃｋ５　ver" + VERSION


        SZ = g.MeasureString(W, myFont, 5000, sf)

        fX = PLeft + ((180 - SZ.Width) / 2)
        fY = PTop + 50 - (SZ.Height / 2)

        g.DrawString(W, myFont, Brushes.Black, fX, fY)

        '工事名称を出力
        fontSize = 15
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)

        W = Komoku(0)

        SZ = g.MeasureString(W, myFont, 5000, sf)

        fX = PLeft + ((180 - SZ.Width) / 2)
        fY = PTop + 90

        g.DrawString(W, myFont, Brushes.Black, fX, fY)


        ' The underline is never shorter than 100 mm. For a 120 mm wide title, the bar is 130 mm
        ' long and starts at PLeft + 25. A 1 mm bar at +98 and a thin line at +100 form a double
        ' rule.
        If SZ.Width + 10 < 100 Then
            rect.X = PLeft + 40
            rect.Y = PTop + 98
            rect.Width = 100
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
            p.Width = 0.1
            fPoint(1) = PLeft + 40
            fPoint(2) = PTop + 100
            fPoint(3) = PLeft + 140
            fPoint(4) = PTop + 100
            g.DrawLine(p, fPoint(1), fPoint(2), fPoint(3), fPoint(4))
        Else
            rect.X = PLeft + ((180 - (SZ.Width + 10)) / 2)
            rect.Y = PTop + 98
            rect.Width = SZ.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
            p.Width = 0.1
            fPoint(1) = PLeft + ((180 - (SZ.Width + 10)) / 2)
            fPoint(2) = PTop + 100
            fPoint(3) = PLeft + ((180 + (SZ.Width + 10)) / 2)
            fPoint(4) = PTop + 100
            g.DrawLine(p, fPoint(1), fPoint(2), fPoint(3), fPoint(4))
        End If

        ' InjiTop becomes PTop + 110. It is the running vertical position for the lines below and
        ' already includes PTop.
        InjiTop = PTop + 90
        InjiTop = InjiTop + 20

        '用途情報を出力
        fontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)

        ' Each optional line gets a bar 5 mm under the text that extends 5 mm past each side.
        ' After the purpose line, the position moves down a further 10 mm.
        If Komoku(9) <> "" Then
            W = Komoku(9)
            SZ = g.MeasureString(W, myFont, 5000, sf)

            fX = PLeft + ((180 - SZ.Width) / 2)
            fY = InjiTop

            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            InjiTop = InjiTop + 5

            rect.X = PLeft + ((180 - (SZ.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = SZ.Width + 10
            rect.Height = 1

            g.FillRectangle(Brushes.Black, rect)

            InjiTop = InjiTop + 10
        End If

        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)
            SZ = g.MeasureString(W, myFont, 5000, sf)

            fX = PLeft + ((180 - SZ.Width) / 2)
            fY = InjiTop

            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            InjiTop = InjiTop + 5

            rect.X = PLeft + ((180 - (SZ.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = SZ.Width + 10
            rect.Height = 1

            g.FillRectangle(Brushes.Black, rect)

        End If


        ' InjiTop restarts at an absolute 194 and is added to PTop when drawing, unlike the block
        ' above. Each non-empty field moves down 6 mm before it is drawn, so empty fields take no
        ' space. The first filled row lands at PTop + 200.
        InjiTop = 194

        '事務所情報を出力
        If Komoku(1) <> "" Then
            ' Labels are drawn at PLeft + 50 and values at PLeft + 75.
            InjiTop = InjiTop + 6
            W = "郵便番号"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(1)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)
        End If


        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            W = "住　　所"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(2)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            ' The second address line is 4 mm below the first and is printed only when an address
            ' exists.
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)
                SZ = g.MeasureString(W, myFont, 1000, sf)
                fX = PLeft + 75
                fY = PTop + InjiTop
                g.DrawString(W, myFont, Brushes.Black, fX, fY)
            End If

        End If


        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所登録"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(6)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)
        End If


        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所名"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(3)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            ' The second office-name line is likewise printed only together with the office name.
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                SZ = g.MeasureString(W, myFont, 1000, sf)
                fX = PLeft + 75
                fY = PTop + InjiTop
                g.DrawString(W, myFont, Brushes.Black, fX, fY)
            End If

        End If

        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            W = "資　　格"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(7)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)
        End If


        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            W = "氏　　名"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(4)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)
        End If

        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            W = "電話番号"
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 50
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

            W = Komoku(5)
            SZ = g.MeasureString(W, myFont, 1000, sf)
            fX = PLeft + 75
            fY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, fX, fY)

        End If
        ' The font, format and pen created here are disposed; the Brushes used are shared system
        ' brushes and are not disposed.
        myFont.Dispose()
        sf.Dispose()
        p.Dispose()

    End Sub

End Class
