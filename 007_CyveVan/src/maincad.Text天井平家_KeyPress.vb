' Keyboard handling for text boxes on the maincad form. KeyPress handlers let numeric boxes take
' only digits, Backspace and a period, and turn Enter into a move to the next box in a fixed
' chain. KeyDown handlers turn the arrow keys into moves within small columns and grids of boxes,
' and those moves wrap around. Each key these handlers act on is marked handled so the text box
' does not also process it. The 筋かい面 handlers read the Visible flag of the optional boxes, so
' focus skips boxes that are hidden.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to Text天井１階 and is marked handled, so it is not passed on to the text box.
    ''' Any other character outside "0" to "9" is dropped unless it is Backspace or a period.
    ''' </summary>
    Private Sub Text天井平家_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text天井平家.KeyPress
        If e.KeyChar = vbCr Then
            Text天井１階.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            ' Backspace has to pass or the user could not delete. The period is let through so
            ' decimal values can be typed.
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter as Text天井平家. Enter continues the chain to Text天井２階.
    ''' </summary>
    Private Sub Text天井１階_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text天井１階.KeyPress
        If e.KeyChar = vbCr Then
            Text天井２階.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the 天井 boxes and starts the next group at Text掃出高.
    ''' </summary>
    Private Sub Text天井２階_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text天井２階.KeyPress
        If e.KeyChar = vbCr Then
            Text掃出高.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Up and Down cycle focus through four boxes. Down runs 掃出高 → 腰窓大 → 腰窓中 → 小窓高 → 掃出高, and Up
    ''' runs the reverse way. Left and Right are marked handled with no focus change, so the box
    ''' does not act on them.
    ''' </summary>
    Private Sub Text掃出高_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text掃出高.KeyDown
        Select Case e.KeyCode
            ' Up from the first box wraps to the last box, Text小窓高.
            Case Keys.Up
                Text小窓高.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text腰窓大.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Middle of the cycle: Up returns to Text掃出高 and Down continues to Text腰窓中.
    ''' </summary>
    Private Sub Text腰窓大_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text腰窓大.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text掃出高.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text腰窓中.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text腰窓中_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text腰窓中.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text腰窓大.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text小窓高.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from the last box wraps back to Text掃出高, matching the Up wrap in Text掃出高_KeyDown.
    ''' </summary>
    Private Sub Text小窓高_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text小窓高.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text腰窓中.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text掃出高.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter follows the same order as the Down arrow for this group, up to its last box.
    ''' </summary>
    Private Sub Text掃出高_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text掃出高.KeyPress
        If e.KeyChar = vbCr Then
            Text腰窓大.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub Text腰窓大_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text腰窓大.KeyPress
        If e.KeyChar = vbCr Then
            Text腰窓中.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub Text腰窓中_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text腰窓中.KeyPress
        If e.KeyChar = vbCr Then
            Text小窓高.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' From the last box, Enter leaves the group for Text階高平家. The Down arrow in Text小窓高_KeyDown
    ''' instead wraps to Text掃出高.
    ''' </summary>
    Private Sub Text小窓高_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text小窓高.KeyPress
        If e.KeyChar = vbCr Then
            Text階高平家.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The 準 boxes form a two-column grid with a 材質 box and a 倍率 box per row. Rows 1, 3, 4 and 5
    ''' have both boxes, and row 2 has only a 倍率 box. With two columns, Left and Right both jump to
    ''' the other box in the same row.
    ''' </summary>
    Private Sub Text準１材質_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準１材質.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Up from row 1 wraps to row 5. The 材質 column has no row 2, so Down goes on to
                ' Text準３材質.
                Text準５材質.Focus()
                e.Handled = True
            Case Keys.Left
                Text準１倍率.Focus()
                e.Handled = True
            Case Keys.Right
                Text準１倍率.Focus()
                e.Handled = True
            Case Keys.Down
                Text準３材質.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up returns to row 1, skipping the row 2 this column lacks, and Down continues to row 4.
    ''' </summary>
    Private Sub Text準３材質_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準３材質.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準１材質.Focus()
                e.Handled = True
            Case Keys.Left
                Text準３倍率.Focus()
                e.Handled = True
            Case Keys.Right
                Text準３倍率.Focus()
                e.Handled = True
            Case Keys.Down
                Text準４材質.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text準４材質_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準４材質.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準３材質.Focus()
                e.Handled = True
            Case Keys.Left
                Text準４倍率.Focus()
                e.Handled = True
            Case Keys.Right
                Text準４倍率.Focus()
                e.Handled = True
            Case Keys.Down
                Text準５材質.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from row 5 wraps to row 1, closing the 材質 cycle 1 → 3 → 4 → 5 → 1.
    ''' </summary>
    Private Sub Text準５材質_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準５材質.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準４材質.Focus()
                e.Handled = True
            Case Keys.Left
                Text準５倍率.Focus()
                e.Handled = True
            Case Keys.Right
                Text準５倍率.Focus()
                e.Handled = True
            Case Keys.Down
                Text準１材質.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The 倍率 column has all five rows, so Up and Down here cycle 1 → 2 → 3 → 4 → 5 → 1, unlike the
    ''' 材質 column.
    ''' </summary>
    Private Sub Text準１倍率_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準１倍率.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準５倍率.Focus()
                e.Handled = True
            Case Keys.Left
                Text準１材質.Focus()
                e.Handled = True
            Case Keys.Right
                Text準１材質.Focus()
                e.Handled = True
            Case Keys.Down
                Text準２倍率.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Row 2 has no 材質 box, so Left and Right are marked handled and focus stays here instead of
    ''' switching columns.
    ''' </summary>
    Private Sub Text準２倍率_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準２倍率.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準１倍率.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text準３倍率.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text準３倍率_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準３倍率.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準２倍率.Focus()
                e.Handled = True
            Case Keys.Left
                Text準３材質.Focus()
                e.Handled = True
            Case Keys.Right
                Text準３材質.Focus()
                e.Handled = True
            Case Keys.Down
                Text準４倍率.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text準４倍率_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準４倍率.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準３倍率.Focus()
                e.Handled = True
            Case Keys.Left
                Text準４材質.Focus()
                e.Handled = True
            Case Keys.Right
                Text準４材質.Focus()
                e.Handled = True
            Case Keys.Down
                Text準５倍率.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down wraps from row 5 to row 1, and Left and Right go back to Text準５材質.
    ''' </summary>
    Private Sub Text準５倍率_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text準５倍率.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text準４倍率.Focus()
                e.Handled = True
            Case Keys.Left
                Text準５材質.Focus()
                e.Handled = True
            Case Keys.Right
                Text準５材質.Focus()
                e.Handled = True
            Case Keys.Down
                Text準１倍率.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 材質 boxes apply no character filter, so any text can be typed. Only Enter is intercepted, and
    ''' it moves to the 倍率 box of the same row.
    ''' </summary>
    Private Sub Text準１材質_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準１材質.KeyPress
        If e.KeyChar = vbCr Then
            Text準１倍率.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter runs row by row, 材質 before 倍率: 1材質 → 1倍率 → 2倍率 → 3材質 → 3倍率 → 4材質 → 4倍率 → 5材質 → 5倍率.
    ''' From row 1 it goes to 2倍率 because row 2 has no 材質 box.
    ''' </summary>
    Private Sub Text準１倍率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準１倍率.KeyPress
        If e.KeyChar = vbCr Then
            Text準２倍率.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter from row 2 goes to the start of row 3, Text準３材質.
    ''' </summary>
    Private Sub Text準２倍率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準２倍率.KeyPress
        If e.KeyChar = vbCr Then
            Text準３材質.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves across to the 倍率 box of row 3. Typed characters are not filtered.
    ''' </summary>
    Private Sub Text準３材質_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準３材質.KeyPress
        If e.KeyChar = vbCr Then
            Text準３倍率.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text準３倍率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準３倍率.KeyPress
        If e.KeyChar = vbCr Then
            Text準４材質.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text準４材質_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準４材質.KeyPress
        If e.KeyChar = vbCr Then
            Text準４倍率.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from row 4 goes to the start of row 5, Text準５材質.
    ''' </summary>
    Private Sub Text準４倍率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準４倍率.KeyPress
        If e.KeyChar = vbCr Then
            Text準５材質.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text準５材質_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準５材質.KeyPress
        If e.KeyChar = vbCr Then
            Text準５倍率.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from the last box wraps to Text準１材質, so Enter alone keeps cycling inside the 準 grid.
    ''' </summary>
    Private Sub Text準５倍率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text準５倍率.KeyPress
        If e.KeyChar = vbCr Then
            Text準１材質.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The 筋かい面 boxes form an X column and a Y column of up to three numbered rows each. Visibility
    ''' is checked for rows 2 and 3 only, and never for Ｘ１ or Ｙ１. Down steps Ｘ３ → Ｘ２ → Ｘ１ and Up
    ''' steps the other way, each wrapping at the ends. Left and Right switch to the box with the
    ''' same number in the other column, with no visibility check.
    ''' </summary>
    Private Sub Text筋かい面Ｘ３_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｘ３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Up from Ｘ３ wraps to Ｘ１ without reading any Visible flag.
                Text筋かい面Ｘ１.Focus()
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｙ３.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｙ３.Focus()
                e.Handled = True
            Case Keys.Down
                Text筋かい面Ｘ２.Focus()
                e.Handled = True
        End Select
    End Sub


    Private Sub Text筋かい面Ｘ２_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｘ２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' When Ｘ３ is hidden, Up goes straight to Ｘ１. With two rows shown, Up and Down then
                ' just alternate between Ｘ１ and Ｘ２.
                If Text筋かい面Ｘ３.Visible = True Then
                    Text筋かい面Ｘ３.Focus()
                Else
                    Text筋かい面Ｘ１.Focus()
                End If
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｙ２.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｙ２.Focus()
                e.Handled = True
            Case Keys.Down
                Text筋かい面Ｘ１.Focus()
                e.Handled = True
        End Select
    End Sub


    Private Sub Text筋かい面Ｘ１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｘ１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' With Ｘ２ hidden, Up leaves focus on Ｘ１ but still marks the key handled. For
                ' example, with only Ｘ１ shown, both Up and Down keep focus here.
                If Text筋かい面Ｘ２.Visible = True Then
                    Text筋かい面Ｘ２.Focus()
                End If
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｙ１.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｙ１.Focus()
                e.Handled = True
            Case Keys.Down
                ' Down wraps to the highest-numbered visible row: Ｘ３ when three rows show, Ｘ２ when
                ' two show, and no move when Ｘ１ is alone.
                If Text筋かい面Ｘ３.Visible = True Then
                    Text筋かい面Ｘ３.Focus()
                ElseIf Text筋かい面Ｘ２.Visible = True Then
                    Text筋かい面Ｘ２.Focus()
                End If
                e.Handled = True
        End Select
    End Sub


    ''' <summary>
    ''' Y-column counterpart of Text筋かい面Ｘ３_KeyDown. Up wraps to Ｙ１ unchecked, and Left and Right
    ''' return to Ｘ３.
    ''' </summary>
    Private Sub Text筋かい面Ｙ３_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｙ３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text筋かい面Ｙ１.Focus()
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｘ３.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｘ３.Focus()
                e.Handled = True
            Case Keys.Down
                Text筋かい面Ｙ２.Focus()
                e.Handled = True
        End Select
    End Sub


    Private Sub Text筋かい面Ｙ２_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｙ２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Same fallback as Ｘ２: Up goes to Ｙ３ if it is shown, otherwise it wraps to Ｙ１.
                If Text筋かい面Ｙ３.Visible = True Then
                    Text筋かい面Ｙ３.Focus()
                Else
                    Text筋かい面Ｙ１.Focus()
                End If
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｘ２.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｘ２.Focus()
                e.Handled = True
            Case Keys.Down
                Text筋かい面Ｙ１.Focus()
                e.Handled = True
        End Select
    End Sub


    Private Sub Text筋かい面Ｙ１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text筋かい面Ｙ１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Up moves only when Ｙ２ is visible, otherwise focus stays on Ｙ１.
                If Text筋かい面Ｙ２.Visible = True Then
                    Text筋かい面Ｙ２.Focus()
                End If
                e.Handled = True
            Case Keys.Left
                Text筋かい面Ｘ１.Focus()
                e.Handled = True
            Case Keys.Right
                Text筋かい面Ｘ１.Focus()
                e.Handled = True
            Case Keys.Down
                ' Down picks Ｙ３, then Ｙ２, whichever is visible first. If neither is visible, focus
                ' stays here while the key is still consumed.
                If Text筋かい面Ｙ３.Visible = True Then
                    Text筋かい面Ｙ３.Focus()
                ElseIf Text筋かい面Ｙ２.Visible = True Then
                    Text筋かい面Ｙ２.Focus()
                End If
                e.Handled = True
        End Select
    End Sub


    ''' <summary>
    ''' Enter walks the X column Ｘ３ → Ｘ２ → Ｘ１ with the same digit filter as the other numeric boxes.
    ''' These two steps read no Visible flag.
    ''' </summary>
    Private Sub Text筋かい面Ｘ３_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text筋かい面Ｘ３.KeyPress
        If e.KeyChar = vbCr Then
            Text筋かい面Ｘ２.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub Text筋かい面Ｘ２_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text筋かい面Ｘ２.KeyPress
        If e.KeyChar = vbCr Then
            Text筋かい面Ｘ１.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter from Ｘ１ crosses to the Y column at its highest-numbered visible row, so the Y boxes
    ''' are entered in the same order as the X boxes.
    ''' </summary>
    Private Sub Text筋かい面Ｘ１_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text筋かい面Ｘ１.KeyPress
        If e.KeyChar = vbCr Then
            ' For example, with Ｙ３ hidden and Ｙ２ shown, focus goes to Ｙ２. With both hidden it goes
            ' to Ｙ１.
            If Text筋かい面Ｙ３.Visible = True Then
                Text筋かい面Ｙ３.Focus()
            ElseIf Text筋かい面Ｙ２.Visible = True Then
                Text筋かい面Ｙ２.Focus()
            Else
                Text筋かい面Ｙ１.Focus()
            End If
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter continues down the Y column from Ｙ３ to Ｙ２, with the usual digit filter.
    ''' </summary>
    Private Sub Text筋かい面Ｙ３_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text筋かい面Ｙ３.KeyPress
        If e.KeyChar = vbCr Then
            Text筋かい面Ｙ２.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from Ｙ２ to Ｙ１, the last box of the Y column. Digits, Backspace and a period are
    ''' still the only characters accepted.
    ''' </summary>
    Private Sub Text筋かい面Ｙ２_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text筋かい面Ｙ２.KeyPress
        If e.KeyChar = vbCr Then
            Text筋かい面Ｙ１.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub


End Class
