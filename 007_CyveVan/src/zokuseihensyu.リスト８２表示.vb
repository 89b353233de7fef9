' Supports an attribute-editing form by filling ListBox8 with a reference wall multiplier and up
' to two description rows from MenZaiSeino, and by turning a type index and a bearing area into an
' output code and floor multiplier. HiutiSanteiSub shares state through fields: it reads
' HiutiBangoINSub and HiutiMensekiSub and writes HiutiBangoOutSub and HiutiYukaBairituSub, so
' callers set both inputs first and read the outputs afterwards. A button toggles a display flag
' on maincad's menu and then asks maincad to redraw. The remaining handlers give the text boxes
' keyboard navigation, with Up/Down and Enter cycling through a fixed ring, and filter keystrokes
' so numeric fields accept only digits, '.' and backspace.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ListBox8 from scratch. The code is taken from SutiNyurokuData(6) through Val, so
    ''' non-numeric text gives 0 and selects row 0. Column 1 of that MenZaiSeino row is the
    ''' multiplier and column 0 holds the description text.
    ''' </summary>
    Private Sub リスト８２表示()
        Dim 符号 As Integer
        Dim 床倍率 As Single = 0.0
        ' Clearing first keeps repeated calls from stacking old rows under the new ones.
        ListBox8.Items.Clear()
        ListBox8.Visible = True
        符号 = Val(SutiNyurokuData(6))
        床倍率 = Val(MenZaiSeino(符号, 1))
        ' Codes below 5 show their own row's description directly. Higher codes pick two
        ' description rows according to the string stored in MenZaiSeino(5, 0).
        If (符号 < 5) Then
            ' Format with "0.00" always shows two decimals, so a multiplier of 1.5 appears as
            ' "1.50".
            ListBox8.Items.Add("基準壁倍率： " + Format(床倍率, "0.00"))
            ' An empty description still adds a full-width-space line. This keeps the list at one
            ' header plus one line per description slot, whether or not text exists.
            If MenZaiSeino(符号, 0) = "" Then
                ListBox8.Items.Add("　")
            Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(符号, 0))
            End If
        Else
            ' The header is read from the selected code's own row, even though the description
            ' rows below come from rows 0 to 4. If MenZaiSeino(5, 0) matches none of the six
            ' strings, the list ends after this header.
            ListBox8.Items.Add("基準壁倍率： " + Format(床倍率, "0.00"))

            ' Codes 13, 14 and 15 take row 0 first, and codes 23, 24 and 25 take row 1 first. The
            ' second row is 2, 3, 4, 2, 3 and 4 in that order.
            If MenZaiSeino(5, 0) = "13" Then
                ' For "13", rows 0 and 2 are shown. Each row that follows adds either the indented
                ' text or a full-width-space placeholder when empty.
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(2, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(2, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "14" Then
                ' For "14", rows 0 and 3 are shown.
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(3, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(3, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "15" Then
                ' For "15", rows 0 and 4 are shown.
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(4, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(4, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "23" Then
                ' For "23", rows 1 and 2 are shown.
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(2, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(2, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "24" Then
                ' For "24", rows 1 and 3 are shown.
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(3, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(3, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "25" Then
                ' For "25", rows 1 and 4 are shown.
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(4, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else : ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(4, 0))
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps the type index HiutiBangoINSub and the bearing area HiutiMensekiSub to an output code
    ''' and a floor multiplier. It then writes the matching reference table into Label情報. The output
    ''' code works out as a group base (21 or 30) plus 3 times the area band plus the column within
    ''' the group. For example, input 4 with area 3.0 is band 1 and column 1, giving 30 + 3 + 1 = 34
    ''' and multiplier 0.36.
    ''' </summary>
    Public Sub HiutiSanteiSub()
        Dim 配列(3) As Object
        ' Indexes below 3 use codes 21 to 29. Everything else, including indexes above 5, uses
        ' codes 30 to 38 with the same multipliers.
        If HiutiBangoINSub < 3 Then
            ' Band limits are inclusive. An area of exactly 2.5 stays in the first band, while
            ' 2.51 falls into the 3.3 band.
            If HiutiMensekiSub <= 2.5 Then
                ' Index 0 is the first column and 1 is the second. Any other value reaching here,
                ' such as 2 or a negative number, takes the third column.
                If HiutiBangoINSub = 0 Then
                    HiutiBangoOutSub = 21
                    HiutiYukaBairituSub = 0.8
                ElseIf HiutiBangoINSub = 1 Then
                    HiutiBangoOutSub = 22
                    HiutiYukaBairituSub = 0.6
                Else
                    HiutiBangoOutSub = 23
                    HiutiYukaBairituSub = 0.5
                End If
            ElseIf HiutiMensekiSub <= 3.3 Then
                ' Second-band multipliers are 0.6 times the first band's, for example 0.8 × 0.6 =
                ' 0.48.
                If HiutiBangoINSub = 0 Then
                    HiutiBangoOutSub = 24
                    HiutiYukaBairituSub = 0.48
                ElseIf HiutiBangoINSub = 1 Then
                    HiutiBangoOutSub = 25
                    HiutiYukaBairituSub = 0.36
                Else
                    HiutiBangoOutSub = 26
                    HiutiYukaBairituSub = 0.3
                End If
            ElseIf HiutiMensekiSub <= 5 Then
                ' Third-band multipliers are 0.3 times the first band's, for example 0.6 × 0.3 =
                ' 0.18.
                If HiutiBangoINSub = 0 Then
                    HiutiBangoOutSub = 27
                    HiutiYukaBairituSub = 0.24
                ElseIf HiutiBangoINSub = 1 Then
                    HiutiBangoOutSub = 28
                    HiutiYukaBairituSub = 0.18
                Else
                    HiutiBangoOutSub = 29
                    HiutiYukaBairituSub = 0.15
                End If
            Else
                ' Areas above 5 give code 0 and multiplier 0 whatever the index. This matches the
                ' "＞ 5.0㎡ 床倍率=0" line of the label.
                HiutiBangoOutSub = 0
                HiutiYukaBairituSub = 0.0
            End If
        Else
            If HiutiMensekiSub <= 2.5 Then
                ' Index 3 is the first column and 4 is the second. Any other value in this group,
                ' such as 5 or larger, takes the third column.
                If HiutiBangoINSub = 3 Then
                    HiutiBangoOutSub = 30
                    HiutiYukaBairituSub = 0.8
                ElseIf HiutiBangoINSub = 4 Then
                    HiutiBangoOutSub = 31
                    HiutiYukaBairituSub = 0.6
                Else
                    HiutiBangoOutSub = 32
                    HiutiYukaBairituSub = 0.5
                End If
            ElseIf HiutiMensekiSub <= 3.3 Then
                If HiutiBangoINSub = 3 Then
                    HiutiBangoOutSub = 33
                    HiutiYukaBairituSub = 0.48
                ElseIf HiutiBangoINSub = 4 Then
                    HiutiBangoOutSub = 34
                    HiutiYukaBairituSub = 0.36
                Else
                    HiutiBangoOutSub = 35
                    HiutiYukaBairituSub = 0.3
                End If
            ElseIf HiutiMensekiSub <= 5 Then
                If HiutiBangoINSub = 3 Then
                    HiutiBangoOutSub = 36
                    HiutiYukaBairituSub = 0.24
                ElseIf HiutiBangoINSub = 4 Then
                    HiutiBangoOutSub = 37
                    HiutiYukaBairituSub = 0.18
                Else
                    HiutiBangoOutSub = 38
                    HiutiYukaBairituSub = 0.15
                End If
            Else
                ' As in the first group, an area above 5 zeroes both outputs.
                HiutiBangoOutSub = 0
                HiutiYukaBairituSub = 0.0
            End If
        End If
        ' The label table depends only on the column pair (0/3, 1/4 or 2/5), not on the area. For
        ' an index outside 0 to 5, 配列 keeps Nothing, and the & concatenation below renders those
        ' slots as empty strings.
        If HiutiBangoINSub = 0 Or HiutiBangoINSub = 3 Then
            配列(0) = "0.80"
            配列(1) = "0.48"
            配列(2) = "0.24"
            配列(3) = "梁背 240 以上"

        ElseIf HiutiBangoINSub = 1 Or HiutiBangoINSub = 4 Then
            配列(0) = "0.60"
            配列(1) = "0.36"
            配列(2) = "0.18"
            配列(3) = "梁背 150 以上"
        ElseIf HiutiBangoINSub = 2 Or HiutiBangoINSub = 5 Then
            配列(0) = "0.50"
            配列(1) = "0.30"
            配列(2) = "0.15"
            配列(3) = "梁背 105 以上"
        End If
        ' Shows the beam-depth line and the whole three-band table for the chosen column, rather
        ' than the single computed multiplier.
        Label情報.Text = 配列(3) & vbCrLf & _
            "１本当り負担面積" & vbCrLf & _
            "　≦ 2.5㎡　" & 配列(0) & vbCrLf & _
            "　≦ 3.3㎡　" & 配列(1) & vbCrLf & _
            "　≦ 5.0㎡　" & 配列(2) & vbCrLf & _
            "　＞ 5.0㎡　床倍率=0"
    End Sub
    ''' <summary>
    ''' Flips the floor-rigidity menu flag on maincad, so the form's button and the menu item share
    ''' one state.
    ''' </summary>
    Private Sub Button床剛性表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床剛性表示.Click
        If maincad.床区画床剛性表示ToolStripMenuItem.Checked = False Then
            maincad.床区画床剛性表示ToolStripMenuItem.Checked = True
        ElseIf maincad.床区画床剛性表示ToolStripMenuItem.Checked = True Then
            maincad.床区画床剛性表示ToolStripMenuItem.Checked = False
        End If
        ' Redraw is requested only after the flag has changed, so it is called with the new
        ' setting.
        maincad.GamenSaihyoji()
    End Sub
    ''' <summary>
    ''' Up and Down move focus around a ring of ten boxes: 区画名称, 区画面積, 最短距離１, 最短距離２, ゾーン１ 種類/床倍/距離,
    ''' and ゾーン２ 種類/床倍/距離. The ring then returns to 区画名称.
    ''' </summary>
    Private Sub Text区画名称_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text区画名称.KeyDown
        Select Case e.KeyCode
            ' Up from the first box wraps to the last box of the ring.
            Case Keys.Up
                Textゾーン２補正距離.Focus()
                e.Handled = True
            ' Left and Right are marked handled without moving focus. Only Up/Down change fields
            ' in this ring.
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text区画面積.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between 区画名称 and 最短距離１ in the ring.
    ''' </summary>
    Private Sub Text区画面積_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text区画面積.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text区画名称.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text最短距離１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between 区画面積 and 最短距離２ in the ring.
    ''' </summary>
    Private Sub Text最短距離１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text最短距離１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text区画面積.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text最短距離２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down leaves the distance pair and enters the ゾーン１ boxes.
    ''' </summary>
    Private Sub Text最短距離２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text最短距離２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text最短距離１.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン１補正種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between 最短距離２ and ゾーン１補正床倍.
    ''' </summary>
    Private Sub Textゾーン１補正種類_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン１補正種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text最短距離２.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン１補正床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between the ゾーン１ type and distance boxes.
    ''' </summary>
    Private Sub Textゾーン１補正床倍_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン１補正床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Textゾーン１補正種類.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン１補正距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down crosses from the ゾーン１ boxes into the ゾーン２ boxes.
    ''' </summary>
    Private Sub Textゾーン１補正距離_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン１補正距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Textゾーン１補正床倍.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン２補正種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between ゾーン１補正距離 and ゾーン２補正床倍.
    ''' </summary>
    Private Sub Textゾーン２補正種類_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン２補正種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Textゾーン１補正距離.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン２補正床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sits between the ゾーン２ type and distance boxes.
    ''' </summary>
    Private Sub Textゾーン２補正床倍_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン２補正床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Textゾーン２補正種類.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Textゾーン２補正距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Last box in the ring.
    ''' </summary>
    Private Sub Textゾーン２補正距離_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textゾーン２補正距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Textゾーン２補正床倍.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                ' Down wraps back to 区画名称, closing the ring.
                Text区画名称.Focus()
                e.Handled = True
            ' Other keys fall through unhandled, so ordinary typing still reaches the box.
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves to the next box in the same ring order as Down. Marking it handled keeps the
    ''' carriage return out of the text. No character filter applies, so the name accepts any text.
    ''' </summary>
    Private Sub Text区画名称_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text区画名称.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Text区画面積.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Numeric field: Enter advances, and any character other than '0' to '9', backspace or '.' is
    ''' dropped. For example, 'a' and '-' are rejected.
    ''' </summary>
    Private Sub Text区画面積_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text区画面積.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Text最短距離１.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            ' Backspace (Chr(8)) must pass, or the user could not delete characters in these
            ' boxes.
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same numeric filter, with Enter moving on to 最短距離２.
    ''' </summary>
    Private Sub Text最短距離１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text最短距離１.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Text最短距離２.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same numeric filter, with Enter moving on to the ゾーン１ type box.
    ''' </summary>
    Private Sub Text最短距離２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text最短距離２.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン１補正種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Type boxes only handle Enter and apply no character filter.
    ''' </summary>
    Private Sub Textゾーン１補正種類_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン１補正種類.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン１補正床倍.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Numeric filter, with Enter moving to ゾーン１補正距離.
    ''' </summary>
    Private Sub Textゾーン１補正床倍_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン１補正床倍.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン１補正距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Numeric filter, with Enter crossing to the ゾーン２ type box.
    ''' </summary>
    Private Sub Textゾーン１補正距離_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン１補正距離.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン２補正種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Like the ゾーン１ type box: Enter only, no filter.
    ''' </summary>
    Private Sub Textゾーン２補正種類_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン２補正種類.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン２補正床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter, with Enter moving to ゾーン２補正距離.
    ''' </summary>
    Private Sub Textゾーン２補正床倍_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン２補正床倍.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Textゾーン２補正距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Numeric filter. Enter on the last box wraps to 区画名称, matching the Down key.
    ''' </summary>
    Private Sub Textゾーン２補正距離_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textゾーン２補正距離.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Text区画名称.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0") Or (e.KeyChar > "9") Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The composite-zone boxes form a grid with ゾーン１ and ゾーン２ columns. Up/Down run 種類, 床倍, 距離 and
    ''' 床量 within a column, and Left and Right both jump to the same row in the other column.
    ''' </summary>
    Private Sub Text合成ゾーン１種類_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Up from the top of column 1 goes to Text合成ゾーン１３距離 rather than staying in this
                ' column.
                Text合成ゾーン１３距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left and Right both go to 合成ゾーン２床倍, since the grid has only two columns.
    ''' </summary>
    Private Sub Text合成ゾーン１床倍_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down continues to the 床量 row of column 1.
    ''' </summary>
    Private Sub Text合成ゾーン１距離_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１床倍.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１床量.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from the 床量 row leaves column 1 and enters Text合成ゾーン３種類.
    ''' </summary>
    Private Sub Text合成ゾーン１床量_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１床量.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２床量.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２床量.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン３種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Column 2 top: Up goes to Text合成ゾーン２４距離, and Left/Right return to column 1's type box.
    ''' </summary>
    Private Sub Text合成ゾーン２種類_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２４距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors 合成ゾーン１床倍. Left and Right go back to column 1's 床倍 box, and Down continues to
    ''' 合成ゾーン２距離.
    ''' </summary>
    Private Sub Text合成ゾーン２床倍_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２距離.Focus()
                e.Handled = True
        End Select
    End Sub
End Class
