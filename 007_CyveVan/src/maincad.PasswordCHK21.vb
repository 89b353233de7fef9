' Checks a stored password against time-based codes and sets a license-type code, and lets the
' user drag the boundary between two panels with the mouse. PasswordCHK21 checks PASSWORD1 against
' Time_PASSWORD1 and then sets PTypeChk, WsKtnoJc and XsKtnoGc. The mouse handlers share
' IsDragging, DiffPoint and three stored baseline sizes: MouseMove resizes while dragging, and
' MouseUp ends the drag and redraws.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drag origin; pointer Y minus DiffPoint.Y is how far the split line moves.
    ''' </summary>
    Private DiffPoint As System.Drawing.Point
    ''' <summary>
    ''' Set True after each mouse-up that passes the display-mode checks.
    ''' </summary>
    Private MouseIdoChk As Boolean

    Private Sub PasswordCHK21()
        Dim Otherfile11 As String
        Dim Otherfile12 As String
        Dim Otherfile13 As String
        Dim Otherfile14 As String
        Dim j As Integer

        ' Both copies of the time code must agree, or the check fails early with PTypeChk = 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Otherfile11 = ""
        Otherfile12 = ""
        Otherfile13 = ""
        If VB.Left(PASSWORD1, 5) = abcKbPw Or VB.Left(PASSWORD1, 5) = RbcKbPw Then
            If VB.Right(PASSWORD1, 3) = abdKbPw Or VB.Right(PASSWORD1, 3) = RbdKbPw Or VB.Right(PASSWORD1, 3) = abeKbPw Then
                ' With the abeKbPw suffix, Time_PASSWORD1(2) must also end in abfKbPw. Any other
                ' combination returns without changing PTypeChk.
                If VB.Right(PASSWORD1, 3) = abdKbPw Or VB.Right(PASSWORD1, 3) = RbdKbPw Then '筋交いを採用しない
                ElseIf VB.Right(PASSWORD1, 3) = abeKbPw And VB.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else

                    Exit Sub

                End If

                Otherfile11 = Mid(PASSWORD1, 6)

                Dim Otherfile22 As String
                Dim Otherfile24 As String

                If VB.Right(Otherfile11, 3) = abdKbPw Then
                    ' Cuts at the first occurrence of the suffix, so the body must not contain the
                    ' suffix text earlier.
                    Otherfile12 = VB.Left(Otherfile11, InStr(Otherfile11, abdKbPw) - 1)
                    Otherfile11 = Otherfile12
                    Otherfile12 = ""
                ElseIf VB.Right(Otherfile11, 3) = RbdKbPw Then
                    Otherfile12 = VB.Left(Otherfile11, InStr(Otherfile11, RbdKbPw) - 1)
                    Otherfile11 = Otherfile12
                    Otherfile12 = ""

                ElseIf VB.Right(Otherfile11, 3) = abeKbPw Then
                    Otherfile12 = VB.Left(Otherfile11, InStr(Otherfile11, abeKbPw) - 1)
                    Otherfile11 = Otherfile12
                    Otherfile12 = ""

                    ' Skips the first 8 characters of Time_PASSWORD1(2) and cuts at abfKbPw. The
                    ' text is split at its first "-" and the two halves are swapped, so "A-B"
                    ' becomes "B-A". The password body must equal that swapped form.
                    Otherfile14 = Mid(Time_PASSWORD1(2), 9)
                    Otherfile13 = VB.Left(Otherfile14, InStr(Otherfile14, abfKbPw) - 1)
                    Otherfile24 = Mid(Otherfile13, InStr(Otherfile13, "-") + 1)
                    Otherfile14 = VB.Left(Otherfile13, InStr(Otherfile13, "-") - 1)
                    Otherfile24 = Otherfile24 & "-" & Otherfile14
                    Otherfile13 = ""
                    Otherfile14 = ""
                    If Otherfile11 <> Otherfile24 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                For j = 1 To Len(Otherfile11)
                    Otherfile22 = Mid(Otherfile11, j, 1)
                    If Otherfile22 <> "-" Then Otherfile12 = Otherfile12 & Otherfile22
                Next
                Otherfile11 = ""
                Otherfile13 = ""
                ' Each two-digit pair is read as a character code, so "5052" becomes ChrW(50) &
                ' ChrW(52) = "24". A pair that is not numeric makes CInt throw.
                For j = 1 To Len(Otherfile12) Step 2
                    Otherfile11 = Otherfile11 & ChrW(CInt(Mid(Otherfile12, j, 2)))
                Next
                ' Str adds a leading space to positive numbers, which Trim removes.
                Otherfile13 = Trim(Str(Val(Otherfile11) / 2))
                Otherfile14 = ""
                ' Reorders the digits by position, so "12345678" becomes "12567834".
                Otherfile14 = Otherfile14 & Mid(Otherfile13, 1, 2)
                Otherfile14 = Otherfile14 & Mid(Otherfile13, 5, 2)
                Otherfile14 = Otherfile14 & Mid(Otherfile13, 7, 2)
                Otherfile14 = Otherfile14 & Mid(Otherfile13, 3, 2)

                ' Each suffix variant subtracts its own constant.
                If VB.Right(PASSWORD1, 3) = abdKbPw Then
                    Otherfile13 = Trim(Str(Val(Otherfile14) - SaTpmA))
                ElseIf VB.Right(PASSWORD1, 3) = RbdKbPw Then
                    Otherfile13 = Trim(Str(Val(Otherfile14) - RaTpmA))
                ElseIf VB.Right(PASSWORD1, 3) = abeKbPw Then
                    Otherfile13 = Trim(Str(Val(Otherfile14) - GtcMeW))
                End If

                ' Left-pads to 8 characters, so "1234" becomes "00001234".
                If Len(Otherfile13) < 8 Then
                    For j = 1 To 8 - Len(Otherfile13)
                        Otherfile13 = "0" & Otherfile13
                    Next
                End If

                Otherfile11 = ""
                ' Reorders by a different pattern than before, so "12345678" becomes "12785634".
                Otherfile11 = Otherfile11 & Mid(Otherfile13, 1, 2)
                Otherfile11 = Otherfile11 & Mid(Otherfile13, 7, 2)
                Otherfile11 = Otherfile11 & Mid(Otherfile13, 5, 2)
                Otherfile11 = Otherfile11 & Mid(Otherfile13, 3, 2)

                Otherfile13 = Trim(Str(Val(Otherfile11) * 3))
                If Len(Otherfile13) < 8 Then
                    For j = 1 To 8 - Len(Otherfile13)
                        Otherfile13 = "0" & Otherfile13
                    Next
                End If
                ' The tripled, padded value must equal both copies of the time code.
                If Otherfile13 = Time_PASSWORD1(0) And Otherfile13 = Time_PASSWORD1(3) Then

                    If VB.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000

                        ' Both derived values are fixed offsets from the PTypeChk chosen for the
                        ' variant.
                        WsKtnoJc = PTypeChk + 9321

                        XsKtnoGc = PTypeChk + 8374
                    ElseIf VB.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374

                    ElseIf VB.Right(PASSWORD1, 3) = abeKbPw And VB.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                    WsKtnoJc = 0
                    XsKtnoGc = 0
                End If
            End If
        End If
    End Sub


    Private Sub maincad_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Splitting is disabled when JikuHyoji is 0 or 4, or when ritumen_bord is shown.
        If JikuHyoji = 0 Or JikuHyoji = 4 Or ritumen_bord.Visible = True Then Exit Sub

        If Not IsDragging Then
            ' Shows the split cursor only when the pointer is within sub_bord's width and in the
            ' gap between sub_bord's bottom edge and ShigutiMainBord's top edge.
            If e.X > sub_bord.Left And _
      e.X < sub_bord.Left + sub_bord.Width And _
      e.Y > sub_bord.Top + sub_bord.Height And _
      e.Y < ShigutiMainBord.Top Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.HSplit
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        Else
            ' Ignores moves unless the left button is still held down.
            If (System.Windows.Forms.Control.MouseButtons And _
        System.Windows.Forms.MouseButtons.Left) <> _
        System.Windows.Forms.MouseButtons.Left Then
                Exit Sub
            End If
            ' Applies the same delta to both panels. With DiffPoint.Y = 300 and e.Y = 320,
            ' sub_bord grows by 20 while ShigutiMainBord moves down 20 and shrinks by 20, so its
            ' bottom edge stays put.
            sub_bord.Height = SubBordhight + e.Y - DiffPoint.Y
            ShigutiMainBord.Top = SubPaneltop + e.Y - DiffPoint.Y
            ShigutiMainBord.Height = SubPanelHight - e.Y + DiffPoint.Y
        End If
    End Sub
    ''' <summary>
    ''' Baseline sizes that the drag deltas are added to.
    ''' </summary>
    Private SubBordhight As Integer
    Private SubPaneltop As Integer
    Private SubPanelHight As Integer
    Private Sub maincad_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        If JikuHyoji = 0 Or JikuHyoji = 4 Or ritumen_bord.Visible = True Then Exit Sub
        ' Only a left-button release ends the drag.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsDragging = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

        ' Redraws the screen on any button release, not just the left one.
        Call GamenSaiHyoji2()


        MouseIdoChk = True
    End Sub
End Class
