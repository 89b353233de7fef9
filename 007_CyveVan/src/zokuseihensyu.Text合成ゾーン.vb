' Arrow-key navigation and numeric keystroke filtering for a grid of text boxes grouped into
' numbered zones (１, ２, ３, ４, １３, ２４), each with 種類, 床倍 and 距離 boxes, and 床量 boxes in zones １ to
' ４. The zones sit in rows of two: １/２, ３/４ and １３/２４. The KeyDown handlers move focus with the
' arrow keys. Up and Down walk down one column of zones, and Left and Right both jump to the same
' box in the other zone of the row. The KeyPress handlers give Enter a separate order that
' finishes each zone in turn (１, ２, ３, ４, １３, ２４) and wraps back to the start. They also make the
' non-種類 boxes accept only digits, backspace and a period.
Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Up and Down stay inside zone ２'s column (床倍 above, 床量 below). Left and Right share one
    ''' target, １距離, because each row holds only two zones, so either sideways direction lands on
    ''' the partner zone.
    ''' </summary>
    Private Sub Text合成ゾーン２距離_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２床倍.Focus()
                ' Marking the key as handled keeps the text box from also acting on the same arrow
                ' press after focus has moved.
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２床量.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' ２床量 is the last box of zone ２. Down does not wrap inside the zone; it continues to ４種類, the
    ''' top of the zone below in the same column.
    ''' </summary>
    Private Sub Text合成ゾーン２床量_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２床量.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１床量.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１床量.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン４種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' ３種類 heads zone ３. Up climbs back into the row above at １床量, the last box of zone １. Sideways
    ''' goes to ４種類, the same box in the partner zone.
    ''' </summary>
    Private Sub Text合成ゾーン３種類_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン３種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１床量.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン４種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン４種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン３床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same shape as the other mid-column boxes: vertical moves stay in zone ３ and sideways moves
    ''' go to the matching 床倍 box of zone ４.
    ''' </summary>
    Private Sub Text合成ゾーン３床倍_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン３床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン３種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン４床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン４床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン３距離.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text合成ゾーン３距離_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン３距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン３床倍.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン４距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン４距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン３床量.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from ３床量 enters the bottom row at １３種類. Together with ４床量 → ２４種類, this links the rows
    ''' into two columns: １ → ３ → １３ on the left and ２ → ４ → ２４ on the right.
    ''' </summary>
    Private Sub Text合成ゾーン３床量_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン３床量.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン３距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン４床量.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン４床量.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１３種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of ３種類 for the right-hand column. Up reaches back to ２床量, and either sideways key
    ''' crosses to ３種類.
    ''' </summary>
    Private Sub Text合成ゾーン４種類_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン４種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２床量.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン３種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン３種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン４床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left and Right both return to ３床倍, so pressing either key twice brings focus back here.
    ''' </summary>
    Private Sub Text合成ゾーン４床倍_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン４床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン４種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン３床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン３床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン４距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Vertical moves stay within zone ４; sideways goes to ３距離.
    ''' </summary>
    Private Sub Text合成ゾーン４距離_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン４距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン４床倍.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン３距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン３距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン４床量.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' ４床量 → Down → ２４種類 carries the right-hand column into the bottom row, matching ３床量 → １３種類 on
    ''' the left.
    ''' </summary>
    Private Sub Text合成ゾーン４床量_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン４床量.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン４距離.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン３床量.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン３床量.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２４種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' １３種類 tops the bottom row. Up returns to ３床量, and Left or Right crosses to ２４種類.
    ''' </summary>
    Private Sub Text合成ゾーン１３種類_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１３種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン３床量.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２４種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２４種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１３床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern for １３床倍: Up to １３種類, Down to １３距離, sideways to ２４床倍.
    ''' </summary>
    Private Sub Text合成ゾーン１３床倍_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１３床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１３種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２４床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２４床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１３距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The bottom row's Down leaves from 距離, not from a 床量 box, and wraps to １種類. Pressing Down
    ''' repeatedly from １種類 therefore cycles through zones １, ３, １３ and back to １ without stopping.
    ''' </summary>
    Private Sub Text合成ゾーン１３距離_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン１３距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン１３床倍.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン２４距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン２４距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン１種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up reaches back to ４床量, the last box of zone ４; sideways returns to １３種類.
    ''' </summary>
    Private Sub Text合成ゾーン２４種類_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２４種類.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン４床量.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１３種類.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１３種類.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２４床倍.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Vertical moves stay in zone ２４; Left and Right go to １３床倍.
    ''' </summary>
    Private Sub Text合成ゾーン２４床倍_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２４床倍.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２４種類.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１３床倍.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１３床倍.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２４距離.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down wraps from ２４距離 to ２種類, closing the right-hand cycle ２ → ４ → ２４ → ２ that matches the
    ''' left-hand one.
    ''' </summary>
    Private Sub Text合成ゾーン２４距離_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text合成ゾーン２４距離.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text合成ゾーン２４床倍.Focus()
                e.Handled = True
            Case Keys.Left
                Text合成ゾーン１３距離.Focus()
                e.Handled = True
            Case Keys.Right
                Text合成ゾーン１３距離.Focus()
                e.Handled = True
            Case Keys.Down
                Text合成ゾーン２種類.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' On a 種類 box, Enter only moves focus on to the zone's 床倍 box. No character filter is applied,
    ''' so any typed character is accepted. Setting Handled keeps the carriage return from reaching
    ''' the text box.
    ''' </summary>
    Private Sub Text合成ゾーン１種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter advances to １距離. Other keys are kept only if they are '0' to '9', backspace or '.',
    ''' compared by character code. For example, '7' lies between '0' and '9' and is kept. 'a' is
    ''' above '9' and '-' is below '0', and neither is backspace or '.', so both are dropped.
    ''' Backspace (code 8) also sits below '0', so it needs its own exemption. Enter must be tested
    ''' first, because vbCr (code 13) is below '0' too and would otherwise be swallowed with no
    ''' focus change.
    ''' </summary>
    Private Sub Text合成ゾーン１床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            ' Setting Handled in KeyPress discards the character, so it never reaches the box.
            ' Only this single keystroke is examined; the text already in the box is not read.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit, backspace and period filter as the other numeric boxes; Enter hands on to １床量.
    ''' </summary>
    Private Sub Text合成ゾーン１距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１床量.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' From zone １'s last box, Enter jumps to ２種類. Enter therefore completes a whole zone before
    ''' moving on, while the arrow keys alternate between the paired zones of a row.
    ''' </summary>
    Private Sub Text合成ゾーン１床量_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１床量.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unfiltered, like the other 種類 boxes; Enter moves on to ２床倍.
    ''' </summary>
    Private Sub Text合成ゾーン２種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ２距離.
    ''' </summary>
    Private Sub Text合成ゾーン２床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ２床量.
    ''' </summary>
    Private Sub Text合成ゾーン２距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２床量.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from ２床量 moves on to ３種類, continuing the zone order １, ２, ３, ４, １３, ２４.
    ''' </summary>
    Private Sub Text合成ゾーン２床量_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２床量.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン３種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unfiltered 種類 box; Enter moves to ３床倍.
    ''' </summary>
    Private Sub Text合成ゾーン３種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン３種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン３床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ３距離.
    ''' </summary>
    Private Sub Text合成ゾーン３床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン３床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン３距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ３床量.
    ''' </summary>
    Private Sub Text合成ゾーン３距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン３距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン３床量.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Zone ３'s last box passes Enter on to ４種類.
    ''' </summary>
    Private Sub Text合成ゾーン３床量_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン３床量.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン４種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unfiltered 種類 box; Enter moves to ４床倍.
    ''' </summary>
    Private Sub Text合成ゾーン４種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン４種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン４床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ４距離.
    ''' </summary>
    Private Sub Text合成ゾーン４床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン４床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン４距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ４床量.
    ''' </summary>
    Private Sub Text合成ゾーン４距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン４距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン４床量.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Zone ４'s last box passes Enter on to １３種類, the first box of the bottom row.
    ''' </summary>
    Private Sub Text合成ゾーン４床量_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン４床量.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１３種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unfiltered 種類 box; Enter moves to １３床倍.
    ''' </summary>
    Private Sub Text合成ゾーン１３種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１３種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１３床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to １３距離.
    ''' </summary>
    Private Sub Text合成ゾーン１３床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１３床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１３距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In zones １３ and ２４, Enter leaves the zone from 距離. Here it goes straight to ２４種類, just as
    ''' Down does in the arrow handlers for this row.
    ''' </summary>
    Private Sub Text合成ゾーン１３距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン１３距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２４種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unfiltered 種類 box; Enter moves to ２４床倍.
    ''' </summary>
    Private Sub Text合成ゾーン２４種類_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２４種類.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２４床倍.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Numeric filter; Enter goes to ２４距離.
    ''' </summary>
    Private Sub Text合成ゾーン２４床倍_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２４床倍.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン２４距離.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Last box in the Enter chain: Enter wraps from ２４距離 back to １種類, so repeated Enter presses
    ''' cycle through every box visited above. Its filter is the same as the other numeric boxes.
    ''' </summary>
    Private Sub Text合成ゾーン２４距離_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text合成ゾーン２４距離.KeyPress
        If e.KeyChar = vbCr Then
            Me.Text合成ゾーン１種類.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

End Class
