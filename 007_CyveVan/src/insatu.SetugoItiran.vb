' Prepares joint result tables for printing and checks a stored password against timed values.
' SetugoItiran does nothing unless one of two checkboxes is ticked. When results are not yet
' computed, it blanks each 53-by-53 table and then runs the coordinate, axis and count routines.
' PasswordCHK36 matches the password's prefix and suffix against fixed keys, extracts and
' transforms its body, and sets PTypeChk to 1 on a mismatch or to a type code on a match. Both
' methods work through state shared across the partial class.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub SetugoItiran()
        ' With both checkboxes unchecked there is nothing to print, so all work is skipped.
        If Check平面図金物.Checked = False And Check金物一覧表.Checked = False Then
            Exit Sub
        End If

        Dim X As Integer
        Dim Y As Integer
        ' The tables are rebuilt only while SetugoKekkaKeisanCHK is False; otherwise earlier
        ' results are kept.
        If SetugoKekkaKeisanCHK = False Then
            ' Both loops run 0 to 52, so every array here must be at least 53 by 53.
            For X = 0 To 52  '2008.12.13
                For Y = 0 To 52  '2008.12.13
                    SetugoKekka1(X, Y) = ""
                    SetugoKekka2(X, Y) = ""
                    Hyo3Kekka1(X, Y) = ""
                    Hyo3Kekka2(X, Y) = ""
                    ToshiHasira(X, Y) = ""

                    SumiHashira1(X, Y) = ""     '2009.01.31 threadからこっちに変更
                    SumiHashira2(X, Y) = ""     '2009.01.31 threadからこっちに変更
                    KanaNyuroku1(X, Y) = ""
                    KanaNyuroku2(X, Y) = ""
                    NchiNyuroku1(X, Y) = ""
                    NchiNyuroku2(X, Y) = ""

                Next Y
            Next X

            Nchi50upChk = False
            ' These routines run only after the tables are blanked, so they fill empty tables.
            Call ZahyoSantei()
            Call XhokoJiku()
            Call YhokoJiku()
            Call NhokoJiku()
            Call KanamonoKAZU()

        End If
    End Sub

    Private Sub PasswordCHK36()
        Dim I As Integer
        Dim S1 As String
        Dim S2 As String
        Dim s3 As String

        ' Entries 0 and 3 of Time_PASSWORD1 must match before any decoding; if they differ,
        ' PTypeChk becomes 1 at once.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1    '別のパソコンのためエラー
            Exit Sub
        End If

        S1 = ""
        S2 = ""
        s3 = ""

        ' If the prefix or suffix matches none of the keys, the method returns without changing
        ' PTypeChk.
        If VB.Left(PASSWORD1, 5) = abcKbPw Or VB.Left(PASSWORD1, 5) = RbcKbPw Then
            If VB.Right(PASSWORD1, 3) = abdKbPw Or VB.Right(PASSWORD1, 3) = RbdKbPw Or VB.Right(PASSWORD1, 3) = abeKbPw Then

                If VB.Right(PASSWORD1, 3) = abdKbPw Or VB.Right(PASSWORD1, 3) = RbdKbPw Or VB.Right(PASSWORD1, 3) = abeKbPw And VB.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

                    ' Drops the five-character prefix, then cuts the body off before the first
                    ' occurrence of the suffix key.
                    S2 = VB.Mid(PASSWORD1, 6)

                    If VB.Right(S2, 3) = abdKbPw Then
                        S1 = VB.Left(S2, InStr(S2, abdKbPw) - 1)
                        S2 = S1
                        S1 = ""
                    ElseIf VB.Right(S2, 3) = RbdKbPw Then
                        S1 = VB.Left(S2, InStr(S2, RbdKbPw) - 1)
                        S2 = S1
                        S1 = ""
                    ElseIf VB.Right(S2, 3) = abeKbPw Then
                        S1 = VB.Left(S2, InStr(S2, abeKbPw) - 1)
                        S2 = S1
                        S1 = ""

                        Dim timer1__1 As String
                        Dim timer2__2 As String
                        timer1__1 = VB.Mid(Time_PASSWORD1(2), 9)

                        ' Takes Time_PASSWORD1(2) from its ninth character up to abfKbPw and swaps
                        ' the parts around the first hyphen, e.g. "12-34" becomes "34-12"; this
                        ' must equal the body.
                        timer2__2 = VB.Left(timer1__1, InStr(timer1__1, abfKbPw) - 1)

                        Dim timer1__3 As String = VB.Mid(timer2__2, InStr(timer2__2, "-") + 1)
                        timer1__1 = timer1__3 + "-" + VB.Left(timer2__2, InStr(timer2__2, "-") - 1)
                        timer2__2 = ""
                        timer1__3 = ""

                        If S2 <> timer1__1 Then
                            PTypeChk = 1    'エラー
                            Exit Sub
                        End If

                    End If

                    ' Hyphens are removed, leaving digits that are read two at a time as character
                    ' codes.
                    For I = 1 To Len(S2)
                        W = VB.Mid(S2, I, 1)
                        If W <> "-" Then S1 = S1 + W
                    Next I

                    S2 = ""
                    s3 = ""


                    For I = 1 To Len(S1) Step 2
                        ' Each digit pair becomes one character, e.g. "49" gives "1", and the
                        ' joined string is then read as a number.
                        S2 = S2 + ChrW(CInt(VB.Mid(S1, I, 2)))
                    Next I

                    ' Halves the number and reorders its digits as positions 1-2, 5-6, 7-8, 3-4,
                    ' e.g. "12345678" becomes "12567834".
                    S2 = Trim(Str(Val(S2) / 2))
                    s3 = s3 + VB.Mid(S2, 1, 2)
                    s3 = s3 + VB.Mid(S2, 5, 2)
                    s3 = s3 + VB.Mid(S2, 7, 2)
                    s3 = s3 + VB.Mid(S2, 3, 2)


                    If VB.Right(PASSWORD1, 3) = abdKbPw Then
                        ' The offset subtracted depends on which suffix the password ends with.
                        S1 = Trim(Str(Val(s3) - SaTpmA))
                    ElseIf VB.Right(PASSWORD1, 3) = RbdKbPw Then
                        S1 = Trim(Str(Val(s3) - RaTpmA))
                    ElseIf VB.Right(PASSWORD1, 3) = abeKbPw Then
                        S1 = Trim(Str(Val(s3) - GtcMeW))

                    End If

                    ' Left-pads to eight digits so that the fixed positions below exist.
                    If Len(S1) < 8 Then
                        For I = 1 To 8 - Len(S1)
                            S1 = "0" + S1
                        Next I

                    End If

                    S2 = ""

                    ' Reorders the digits as 1-2, 7-8, 5-6, 3-4, multiplies by three, and pads
                    ' again to eight digits.
                    S2 = S2 + VB.Mid(S1, 1, 2)
                    S2 = S2 + VB.Mid(S1, 7, 2)
                    S2 = S2 + VB.Mid(S1, 5, 2)
                    S2 = S2 + VB.Mid(S1, 3, 2)
                    S2 = Trim(Str(Val(S2) * 3))

                    If Len(S2) < 8 Then
                        For I = 1 To 8 - Len(S2)
                            S2 = "0" + S2
                        Next I
                    End If

                    ' The result must equal both entry 0 and entry 3; a mismatch here sets
                    ' PTypeChk to 1.
                    If S2 = Time_PASSWORD1(0) And S2 = Time_PASSWORD1(3) Then
                        If VB.Right(PASSWORD1, 3) = abdKbPw Then
                            PTypeChk = 1986250000 '99-99-99 平面パスワード本体 99-99-99 断面

                        ElseIf VB.Right(PASSWORD1, 3) = RbdKbPw Then
                            PTypeChk = 1986350000 '99-99-99 平面パスワード本体 99-99-99 断面
                        ElseIf VB.Right(PASSWORD1, 3) = abeKbPw And VB.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                            PTypeChk = 1681963370 '99-99-99 金物パスワード本体 20-99-99-99 プログラム起動のためのダミー
                        Else
                            PTypeChk = 1    'エラー
                        End If
                    Else
                        PTypeChk = 1        'エラー
                    End If
                End If
            End If
        End If
    End Sub
End Class
