' Keyboard navigation for groups of text boxes on the maincad form. KeyDown handlers turn the
' arrow keys into focus moves. KeyPress handlers turn Enter into a forward move, and in numeric
' fields they also drop unwanted characters. No handler keeps any state: each one only calls Focus
' on a neighbouring box and sets e.Handled, so the layout of each group lives entirely in which
' box each branch names. Four groups are wired: a chain running from Text設計住所２ to Text設計郵便, a
' three-box loop of Text制震 fields, a five-row, two-column Text床倍率 grid, and a three-by-three grid
' of Text階高, Text横架 and Text天井 boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CadDataTypeDef
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Up and Down step to the previous and next box of the chain. Keys not named in the Select
    ''' Case fall through untouched and keep their normal text-box behaviour.
    ''' </summary>
    Private Sub Text設計住所２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計住所２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計住所１.Focus()
                ' Setting Handled after the focus change marks the arrow as consumed here, so the
                ' key is not also processed by the box that raised the event.
                e.Handled = True
            ' Left and Right have branches that only set Handled, so in this chain the horizontal
            ' arrows never move focus out of the box.
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事登録.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter arrives as the carriage-return character ChrW(13) and goes to the same box as Down, so
    ''' Enter and the Down arrow walk the chain in the same order. Marking it handled keeps the box
    ''' from processing the carriage return itself. This field has no character filter, so every
    ''' other character passes through unchanged.
    ''' </summary>
    Private Sub Text設計住所２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計住所２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計事登録.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Up returns to Text設計住所２, which is the box whose Down leads here. The two handlers must be
    ''' edited together, or Up will no longer undo Down.
    ''' </summary>
    Private Sub Text設計事登録_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事登録.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計住所２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事名１.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter mirrors Down and moves on to Text設計事名１.
    ''' </summary>
    Private Sub Text設計事登録_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事登録.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計事名１.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Middle of the chain: Up goes back to Text設計事登録 and Down goes on to Text設計事名２.
    ''' </summary>
    Private Sub Text設計事名１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事名１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事登録.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事名２.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter matches Down and moves to Text設計事名２.
    ''' </summary>
    Private Sub Text設計事名１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事名１.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計事名２.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Down leaves this pair of boxes for Text設計資格, and Up returns to Text設計事名１.
    ''' </summary>
    Private Sub Text設計事名２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事名２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事名１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計資格.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter matches Down and moves to Text設計資格.
    ''' </summary>
    Private Sub Text設計事名２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事名２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計資格.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Up returns to Text設計事名２ and Down goes to Text設計氏名, keeping the chain reversible.
    ''' </summary>
    Private Sub Text設計資格_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計資格.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事名２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計氏名.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter matches Down and moves to Text設計氏名.
    ''' </summary>
    Private Sub Text設計資格_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計資格.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計氏名.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Up returns to Text設計資格 and Down goes to Text設計電話.
    ''' </summary>
    Private Sub Text設計氏名_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計氏名.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計資格.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計電話.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter matches Down and moves to Text設計電話.
    ''' </summary>
    Private Sub Text設計氏名_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計氏名.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計電話.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This is the last box of the chain handled here. Down carries focus on to Text設計郵便, and Up
    ''' returns to Text設計氏名.
    ''' </summary>
    Private Sub Text設計電話_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計電話.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計氏名.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計郵便.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter also leaves for Text設計郵便, so Enter and Down stay in step to the end of the chain.
    ''' </summary>
    Private Sub Text設計電話_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計電話.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text設計郵便.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The three Text制震 boxes form a closed loop. Down goes from Text制震金具名 to Text制震壁量１, then to
    ''' Text制震壁量２, then back to Text制震金具名. Up runs the loop backwards, so Up from here lands on
    ''' Text制震壁量２. Example: starting here, three presses of Down bring focus back to this box.
    ''' </summary>
    Private Sub Text制震金具名_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震金具名.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震壁量２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震壁量１.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter follows the Down loop, so repeated Enter presses cycle through the three boxes without
    ''' ever leaving the group.
    ''' </summary>
    Private Sub Text制震金具名_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震金具名.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text制震壁量１.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Up returns to Text制震金具名 and Down goes on to Text制震壁量２. Left and Right are consumed without
    ''' moving focus.
    ''' </summary>
    Private Sub Text制震壁量１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震壁量１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震金具名.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震壁量２.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter matches Down and moves to Text制震壁量２.
    ''' </summary>
    Private Sub Text制震壁量１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震壁量１.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text制震壁量２.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Down wraps around to Text制震金具名, closing the loop. Up returns to Text制震壁量１.
    ''' </summary>
    Private Sub Text制震壁量２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震壁量２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震壁量１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震金具名.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter on the last box wraps to Text制震金具名, in step with Down.
    ''' </summary>
    Private Sub Text制震壁量２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震壁量２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text制震金具名.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The Text床倍率 boxes form a grid of five rows, with Text床倍率仕様n and Text床倍率n side by side in row
    ''' n. Up and Down stay in the same column and wrap at the ends, so Up here goes to row 5. Left
    ''' and Right both jump to the other box of the same row, because with two columns either
    ''' direction reaches the only neighbour.
    ''' </summary>
    Private Sub Text床倍率仕様1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様1.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率仕様2.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' This is the second column of row 1. Up wraps to Text床倍率5 and Down goes to Text床倍率2, so the
    ''' vertical arrows never cross into the Text床倍率仕様 column.
    ''' </summary>
    Private Sub Text床倍率1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率1.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率2.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 2, first column: Up goes to row 1, Down goes to row 3, and either horizontal arrow goes
    ''' to Text床倍率2.
    ''' </summary>
    Private Sub Text床倍率仕様2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様2.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率仕様3.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 2, second column: the vertical moves stay among the Text床倍率n boxes, and the horizontal
    ''' moves return to Text床倍率仕様2.
    ''' </summary>
    Private Sub Text床倍率2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率2.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率1.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率3.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 3, first column. It follows the same pattern, with Text床倍率3 as the horizontal partner.
    ''' </summary>
    Private Sub Text床倍率仕様3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様3.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率仕様4.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 3, second column. Up goes to Text床倍率2 and Down goes to Text床倍率4.
    ''' </summary>
    Private Sub Text床倍率3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率3.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率2.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率4.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 4, first column. Down leads to the last row, Text床倍率仕様5.
    ''' </summary>
    Private Sub Text床倍率仕様4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様4.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率仕様5.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 4, second column. Down leads to Text床倍率5.
    ''' </summary>
    Private Sub Text床倍率4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率4.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率3.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率5.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Bottom of the first column: Down wraps to Text床倍率仕様1, mirroring Up from Text床倍率仕様1, which
    ''' wraps here.
    ''' </summary>
    Private Sub Text床倍率仕様5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様5.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率仕様1.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Bottom of the second column: Down wraps to Text床倍率1, and Left or Right returns to
    ''' Text床倍率仕様5.
    ''' </summary>
    Private Sub Text床倍率5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率5.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text床倍率4.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text床倍率1.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter walks this grid row by row rather than by column. Each Text床倍率仕様n goes right to
    ''' Text床倍率n, and each Text床倍率n goes to the next row's Text床倍率仕様 box. Example: starting here,
    ''' ten presses of Enter visit all ten boxes and come back. The Text床倍率仕様 boxes have no
    ''' character filter.
    ''' </summary>
    Private Sub Text床倍率仕様1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様1.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率1.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter is tested first, and every other character goes through a digit filter. The test
    ''' compares one-character strings, so the characters 0 to 9 fall inside the range and pass.
    ''' </summary>
    Private Sub Text床倍率1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率1.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率仕様2.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            ' Characters outside the digit range are dropped by setting Handled, except backspace
            ' and a period, so a value can be edited and can have a decimal part. Example: typing
            ' "1.5" passes all three characters, while "x" (above "9") and "-" (below "0") are
            ' both dropped.
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves across the row to Text床倍率2, the next box in the row-by-row order.
    ''' </summary>
    Private Sub Text床倍率仕様2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様2.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率2.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This uses the same filter as Text床倍率1. Enter continues to the first box of row 3,
    ''' Text床倍率仕様3.
    ''' </summary>
    Private Sub Text床倍率2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率2.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率仕様3.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves across the row to Text床倍率3.
    ''' </summary>
    Private Sub Text床倍率仕様3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様3.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率3.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The digit filter is repeated here. Enter moves to the first box of row 4.
    ''' </summary>
    Private Sub Text床倍率3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率3.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率仕様4.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves across the row to Text床倍率4.
    ''' </summary>
    Private Sub Text床倍率仕様4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様4.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率4.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The digit filter is repeated here. Enter moves to the first box of row 5, Text床倍率仕様5.
    ''' </summary>
    Private Sub Text床倍率4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率4.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率仕様5.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves across the row to Text床倍率5, the last box in the Enter order.
    ''' </summary>
    Private Sub Text床倍率仕様5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様5.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率5.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from the last box wraps to Text床倍率仕様1, so the row-by-row cycle never leaves the grid.
    ''' The filter is the same as in the other Text床倍率n boxes.
    ''' </summary>
    Private Sub Text床倍率5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率5.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text床倍率仕様1.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Text階高, Text横架 and Text天井 boxes form a three-by-three grid. Down visits the rows in the
    ''' order 平家, １階, ２階. Right visits the columns in the order Text階高, Text横架, Text天井. Every
    ''' direction wraps, so Up from here reaches Text階高２階 and Left reaches Text天井平家.
    ''' </summary>
    Private Sub Text階高平家_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text階高平家.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text階高２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text天井平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text横架平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text階高１階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Middle row of the first column. Left wraps to the Text天井 column, and Right goes to the
    ''' Text横架 column of the same row.
    ''' </summary>
    Private Sub Text階高１階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text階高１階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text階高平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text天井１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text横架１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text階高２階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Bottom row. Down wraps back to Text階高平家, and the horizontal moves stay in the ２階 row.
    ''' </summary>
    Private Sub Text階高２階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text階高２階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text階高１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text天井２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text横架２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text階高平家.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Middle column. Left returns to Text階高平家 and Right goes on to Text天井平家, matching the Right
    ''' and Left targets of those boxes.
    ''' </summary>
    Private Sub Text横架平家_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text横架平家.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text横架２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text階高平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text天井平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text横架１階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Up and Down stay in the Text横架 column, and Left and Right reach its neighbours in the １階
    ''' row.
    ''' </summary>
    Private Sub Text横架１階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text横架１階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text横架平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text階高１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text天井１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text横架２階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Down wraps to Text横架平家. Left and Right stay in the ２階 row.
    ''' </summary>
    Private Sub Text横架２階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text横架２階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text横架１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text階高２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text天井２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text横架平家.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Last column. Right wraps to Text階高平家, closing the horizontal loop of the 平家 row, and Left
    ''' goes back to Text横架平家.
    ''' </summary>
    Private Sub Text天井平家_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text天井平家.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text天井２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text横架平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text階高平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text天井１階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Right wraps to Text階高１階, and Left goes to Text横架１階.
    ''' </summary>
    Private Sub Text天井１階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text天井１階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text天井平家.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text横架１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text階高１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text天井２階.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' This is the bottom-right corner. Down wraps to Text天井平家 and Right wraps to Text階高２階.
    ''' </summary>
    Private Sub Text天井２階_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text天井２階.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text天井１階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text横架２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text階高２階.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text天井平家.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter walks this grid column by column, unlike the row-by-row Text床倍率 grid. Example: from
    ''' here, Enter goes to Text階高１階, then to Text階高２階, then to Text横架平家. The digit filter works as
    ''' in the Text床倍率n boxes: Enter is tested first, and only digits, backspace and a period are
    ''' kept.
    ''' </summary>
    Private Sub Text階高平家_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text階高平家.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text階高１階.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves down the Text階高 column to the ２階 row.
    ''' </summary>
    Private Sub Text階高１階_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text階高１階.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text階高２階.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' At the bottom of the Text階高 column, Enter jumps to the top of the next column, Text横架平家,
    ''' instead of wrapping back as Down does.
    ''' </summary>
    Private Sub Text階高２階_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text階高２階.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text横架平家.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves down the Text横架 column, using the same filter.
    ''' </summary>
    Private Sub Text横架平家_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text横架平家.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text横架１階.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the bottom of the Text横架 column.
    ''' </summary>
    Private Sub Text横架１階_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text横架１階.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text横架２階.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' At the bottom of the Text横架 column, Enter moves to the top of the Text天井 column, continuing
    ''' the column-by-column order.
    ''' </summary>
    Private Sub Text横架２階_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text横架２階.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text天井平家.Focus()
            e.Handled = True
        ElseIf CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
