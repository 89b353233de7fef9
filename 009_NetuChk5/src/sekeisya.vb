' A Windows Forms dialog that keeps a list of up to 100 nine-field contact records in 設計者.dat and
' exchanges the current one with NetuMain's 設計 text boxes. Load reads the file into Sekei through
' the flat buffer aaa, counts the leading non-blank rows into SekeiCount and looks for a row equal
' to the main form's values. The 前頁/次頁 buttons browse the rows, 登録 appends a row and 削除 removes
' one, and both rewrite the file from aaa. SekeiIndex, the 1-based row on show or 0 for none, is
' shared by every handler. 選択 copies the boxes back to NetuMain and closes the dialog.
Imports System.IO
Public Class sekeisya

    ''' <summary>
    ''' Rows of records: each row has ten slots, but only slots 0 to 8 are filled or compared here,
    ''' and slot 9 is copied through unchanged.
    ''' </summary>
    Dim Sekei(99, 9) As String
    Dim SekeiWork(99, 9) As String
    Dim ww1 As String
    ''' <summary>
    ''' Flat form of Sekei as it is stored: row i, slot j sits at i*10+j, so row 3, slot 4 is
    ''' aaa(34). Slot 1000 lies past the last row.
    ''' </summary>
    Dim aaa(1000) As String
    ''' <summary>
    ''' Number of rows before the first blank one. It is Object, so arithmetic and comparisons on it
    ''' are late bound.
    ''' </summary>
    Dim SekeiCount As Object
    ''' <summary>
    ''' 1-based number of the row on show, or 0 when the boxes match no stored row.
    ''' </summary>
    Dim SekeiIndex As Object


    Private Sub sekeisya_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, j As Integer

        Me.Left = NetuMain.Left + 110
        Me.Top = NetuMain.Top + 75
        ' Set while the dialog is open and cleared again in FormClosing.
        SekeiFormChk = True

        '現在の表示内容を表示
        Text郵便番号.Text = NetuMain.Text設計郵便番号.Text
        Text住所１.Text = NetuMain.Text設計住所１.Text
        Text事務所登録.Text = NetuMain.Text設計事務所登録.Text
        Text事務所名１.Text = NetuMain.Text設計事務所名１.Text
        Text資格.Text = NetuMain.Text設計資格.Text
        Text氏名.Text = NetuMain.Text設計氏名.Text
        Text電話番号.Text = NetuMain.Text設計電話番号.Text
        Text住所２.Text = NetuMain.Text設計住所２.Text
        Text事務所名２.Text = NetuMain.Text設計事務所名２.Text

        'ファイル検索
        SekeiCount = 0
        ' Dir returns "" for a missing file. SekeiCount then stays 0 and the label falls through
        ' to 未登録.
        If Dir(KihonFolder & "\設計者.dat") = "" Then
            MessageBox.Show("設計者.dat が見つかりません。" & vbCr & vbCr & _
                            "・初回登録の場合" & vbCr & _
                            "・既存ＤＡＴＡが無くなった場合" & vbCr & vbCr & _
                            "が考えられます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            FileOpen(1, KihonFolder & "\設計者.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, aaa)
            FileClose(1)

            ' Used when none of the 100 rows is blank.
            SekeiCount = 100
            For i = 0 To 99
                For j = 0 To 9
                    Sekei(i, j) = aaa((i * 10) + j)
                Next j
                ' The first row whose nine slots are all empty ends the list, and later rows are
                ' ignored. With rows 0 to 4 filled and row 5 blank, SekeiCount becomes 5.
                If Sekei(i, 0) = "" And Sekei(i, 1) = "" And Sekei(i, 2) = "" And Sekei(i, 3) = "" And Sekei(i, 4) = "" And Sekei(i, 5) = "" And Sekei(i, 6) = "" And Sekei(i, 7) = "" And Sekei(i, 8) = "" Then
                    SekeiCount = i
                    Exit For
                End If
            Next i

            '登録済み確認
            For i = 0 To SekeiCount - 1
                ' A row matches only when all nine fields are equal. Because the index is 1-based,
                ' row 2 shows as "3 / n".
                If Sekei(i, 0) = Text郵便番号.Text And Sekei(i, 1) = Text住所１.Text And Sekei(i, 2) = Text住所２.Text And Sekei(i, 3) = Text事務所登録.Text And Sekei(i, 4) = Text事務所名１.Text And Sekei(i, 5) = Text事務所名２.Text And Sekei(i, 6) = Text資格.Text And Sekei(i, 7) = Text氏名.Text And Sekei(i, 8) = Text電話番号.Text Then
                    SekeiIndex = i + 1
                    Label登録済.Text = "登録済"
                    GoTo foundSekeisha
                End If
            Next i

            ' When the main form has nothing entered yet, the first stored row is offered instead
            ' of an empty dialog.
            If SekeiCount > 0 And Text郵便番号.Text = "" And Text住所１.Text = "" And Text住所２.Text = "" And Text事務所登録.Text = "" And Text事務所名１.Text = "" And Text事務所名２.Text = "" And Text資格.Text = "" And Text氏名.Text = "" And Text電話番号.Text = "" Then
                Text郵便番号.Text = Sekei(0, 0)
                Text住所１.Text = Sekei(0, 1)
                Text住所２.Text = Sekei(0, 2)
                Text事務所登録.Text = Sekei(0, 3)
                Text事務所名１.Text = Sekei(0, 4)
                Text事務所名２.Text = Sekei(0, 5)
                Text資格.Text = Sekei(0, 6)
                Text氏名.Text = Sekei(0, 7)
                Text電話番号.Text = Sekei(0, 8)
                SekeiIndex = 1
                Label登録済.Text = "登録済"
                GoTo foundSekeisha
            End If

        End If
        ' Reached when the file is missing, or when no row matched and the boxes were not all
        ' empty.
        Label登録済.Text = "未登録"
        SekeiIndex = 0
foundSekeisha:
        Label登録数.Text = SekeiIndex & " / " & SekeiCount

        Button選択.Focus()
    End Sub

    Private Sub sekeisya_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs however the dialog closes, because 選択 and キャンセル both end in Close.
        NetuMain.ToolStrip1.Enabled = True
        NetuMain.TabControl1.Enabled = True
        SekeiFormChk = False
    End Sub

    ''' <summary>
    ''' Hands the edited values to the main form only; nothing is written to the file here.
    ''' </summary>
    Private Sub Button選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button選択.Click
        NetuMain.Text設計郵便番号.Text = Text郵便番号.Text
        NetuMain.Text設計住所１.Text = Text住所１.Text
        NetuMain.Text設計事務所登録.Text = Text事務所登録.Text
        NetuMain.Text設計事務所名１.Text = Text事務所名１.Text
        NetuMain.Text設計資格.Text = Text資格.Text
        NetuMain.Text設計氏名.Text = Text氏名.Text
        NetuMain.Text設計電話番号.Text = Text電話番号.Text
        NetuMain.Text設計住所２.Text = Text住所２.Text
        NetuMain.Text設計事務所名２.Text = Text事務所名２.Text

        Me.Close()
    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The button's Tag picks the direction: 1 goes back, 2 goes forward, and the index stays
    ''' within 1..SekeiCount. From index 0 both buttons land on row 1. Tag 1 leaves it at 0, so the
    ''' first branch loads row 0. Tag 2 raises it to 1, so the second branch loads row 0.
    ''' </summary>
    Private Sub Button前頁次頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button前頁.Click, Button次頁.Click

        ' With no rows there is nothing to browse, and Sekei(SekeiIndex - 1, …) would be read with
        ' an index of -1.
        If SekeiCount = 0 Then Exit Sub
        Select Case sender.tag
            Case 1
                If SekeiIndex > 1 Then SekeiIndex = SekeiIndex - 1
            Case 2
                If SekeiIndex < SekeiCount Then SekeiIndex = SekeiIndex + 1
        End Select
        If SekeiIndex = 0 Then
            Text郵便番号.Text = Sekei(0, 0)
            Text住所１.Text = Sekei(0, 1)
            Text住所２.Text = Sekei(0, 2)
            Text事務所登録.Text = Sekei(0, 3)
            Text事務所名１.Text = Sekei(0, 4)
            Text事務所名２.Text = Sekei(0, 5)
            Text資格.Text = Sekei(0, 6)
            Text氏名.Text = Sekei(0, 7)
            Text電話番号.Text = Sekei(0, 8)
            SekeiIndex = 1
        Else
            Text郵便番号.Text = Sekei(SekeiIndex - 1, 0)
            Text住所１.Text = Sekei(SekeiIndex - 1, 1)
            Text住所２.Text = Sekei(SekeiIndex - 1, 2)
            Text事務所登録.Text = Sekei(SekeiIndex - 1, 3)
            Text事務所名１.Text = Sekei(SekeiIndex - 1, 4)
            Text事務所名２.Text = Sekei(SekeiIndex - 1, 5)
            Text資格.Text = Sekei(SekeiIndex - 1, 6)
            Text氏名.Text = Sekei(SekeiIndex - 1, 7)
            Text電話番号.Text = Sekei(SekeiIndex - 1, 8)
        End If
        Label登録済.Text = "登録済"
        Label登録数.Text = SekeiIndex & " / " & SekeiCount
    End Sub

    ''' <summary>
    ''' Refuses an exact copy of an existing row and asks for confirmation, with No as the default
    ''' button. It then appends the boxes as row SekeiCount and writes the whole buffer to the file.
    ''' </summary>
    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click
        Dim i, j As Integer

        '同じ内容の物が有るか確認
        For i = 0 To SekeiCount - 1
            If Sekei(i, 0) = Text郵便番号.Text And Sekei(i, 1) = Text住所１.Text And Sekei(i, 2) = Text住所２.Text And Sekei(i, 3) = Text事務所登録.Text And Sekei(i, 4) = Text事務所名１.Text And Sekei(i, 5) = Text事務所名２.Text And Sekei(i, 6) = Text資格.Text And Sekei(i, 7) = Text氏名.Text And Sekei(i, 8) = Text電話番号.Text Then
                MessageBox.Show("既に同じ内容で、登録されています。", "設計者ＤＡＴＡ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next i

        If MessageBox.Show("追加登録します。" & vbCr & vbCr & "よろしいですか？", "設計者ＤＡＴＡ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'ＤＡＴＡ追加
        If SekeiCount > 99 Then Exit Sub
        Sekei(SekeiCount, 0) = Text郵便番号.Text
        Sekei(SekeiCount, 1) = Text住所１.Text
        Sekei(SekeiCount, 2) = Text住所２.Text
        Sekei(SekeiCount, 3) = Text事務所登録.Text
        Sekei(SekeiCount, 4) = Text事務所名１.Text
        Sekei(SekeiCount, 5) = Text事務所名２.Text
        Sekei(SekeiCount, 6) = Text資格.Text
        Sekei(SekeiCount, 7) = Text氏名.Text
        Sekei(SekeiCount, 8) = Text電話番号.Text

        SekeiCount = SekeiCount + 1
        ' All 100 rows are flattened, not only the new one, so the buffer written matches Sekei.
        For i = 0 To 99
            For j = 0 To 9
                aaa(i * 10 + j) = Sekei(i, j)
            Next
        Next

        '書き込み
        FileOpen(1, KihonFolder & "\設計者.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, aaa)
        FileClose(1)

        MessageBox.Show("登録されました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The new row becomes the current one; going from 5 rows to 6 shows "6 / 6".
        SekeiIndex = SekeiCount
        Label登録済.Text = "登録済"
        Label登録数.Text = SekeiIndex & " / " & SekeiCount

    End Sub

    Private Sub Button削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button削除.Click
        Dim i, j, k As Integer

        ' Index 0 means the boxes show no stored row, so there is nothing to delete.
        If SekeiIndex = 0 Then Exit Sub

        If MessageBox.Show("削除します。" & vbCr & vbCr & "よろしいですか？", "設計者ＤＡＴＡ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'ＤＡＴＡ削除(今の物を削)
        SekeiCount = SekeiCount - 1
        For i = 0 To 8
            Sekei(SekeiIndex - 1, i) = ""
        Next
        Text郵便番号.Text = ""
        Text住所１.Text = ""
        Text住所２.Text = ""
        Text事務所登録.Text = ""
        Text事務所名１.Text = ""
        Text事務所名２.Text = ""
        Text資格.Text = ""
        Text氏名.Text = ""
        Text電話番号.Text = ""

        '全部消
        k = 0
        ' All 1001 slots are cleared so that slots past the compacted rows come back empty.
        For i = 0 To 1000
            aaa(i) = ""
        Next i

        '詰める
        For i = 0 To 99
            ' Rows are packed in their original order, with k counting the rows kept. Deleting row
            ' 1 of 3 moves row 0 to slot 0 and row 2 to slot 10.
            If Sekei(i, 0) = "" And Sekei(i, 1) = "" And Sekei(i, 2) = "" And Sekei(i, 3) = "" And Sekei(i, 4) = "" And Sekei(i, 5) = "" And Sekei(i, 6) = "" And Sekei(i, 7) = "" And Sekei(i, 8) = "" Then
                '行無し
            Else
                For j = 0 To 9
                    aaa((k * 10) + j) = Sekei(i, j)
                Next j
                k = k + 1
            End If
        Next i

        ' Removing the old file first means the new file holds only what FilePut writes now.
        If Dir(KihonFolder & "\設計者.dat") <> "" Then
            File.Delete(KihonFolder & "\設計者.dat")
        End If

        FileOpen(1, KihonFolder & "\設計者.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, aaa)
        FileClose(1)

        'ファイル読込
        For i = 0 To 99
            For j = 0 To 9
                Sekei(i, j) = aaa((i * 10) + j)
            Next j
        Next i

        ' Deleting the last row steps back to the new last one, so 3 of 3 becomes "2 / 2".
        ' Otherwise the same index now shows the row that followed the deleted one.
        If SekeiIndex > SekeiCount Then SekeiIndex = SekeiCount

        ' With the list empty, the dialog returns to the unregistered state that Load shows for a
        ' missing file.
        If SekeiCount = 0 Then
            Text郵便番号.Text = ""
            Text住所１.Text = ""
            Text住所２.Text = ""
            Text事務所登録.Text = ""
            Text事務所名１.Text = ""
            Text事務所名２.Text = ""
            Text資格.Text = ""
            Text氏名.Text = ""
            Text電話番号.Text = ""
            SekeiIndex = 0
            Label登録済.Text = "未登録"
            Label登録数.Text = SekeiIndex & " / " & SekeiCount
        Else
            Text郵便番号.Text = Sekei(SekeiIndex - 1, 0)
            Text住所１.Text = Sekei(SekeiIndex - 1, 1)
            Text住所２.Text = Sekei(SekeiIndex - 1, 2)
            Text事務所登録.Text = Sekei(SekeiIndex - 1, 3)
            Text事務所名１.Text = Sekei(SekeiIndex - 1, 4)
            Text事務所名２.Text = Sekei(SekeiIndex - 1, 5)
            Text資格.Text = Sekei(SekeiIndex - 1, 6)
            Text氏名.Text = Sekei(SekeiIndex - 1, 7)
            Text電話番号.Text = Sekei(SekeiIndex - 1, 8)
            Label登録済.Text = "登録済"
            Label登録数.Text = SekeiIndex & " / " & SekeiCount
        End If

    End Sub
End Class
