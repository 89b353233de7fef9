' Counts, for each of two result grids, how many cells hold each name listed in row 0 of
' KanaITIRAN, and notes whether any cell carried an "@" marker.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub SetugouKeisan()
        Call SetugoKeisanAll()
    End Sub


    Private Sub KanamonoKAZU()
        Dim SS As Integer
        Dim SS2 As Integer
        Dim S3 As Integer
        Dim Kana1 As String
        Dim Kana2 As String

        Kana1 = ""
        Kana2 = ""
        KanaNyurokuChk1 = False
        KanaNyurokuChk2 = False

        ' Only rows 1 and 2 are reset; row 0 keeps the names that cells are matched against.
        For ss = 1 To 2
            For ss2 = 0 To 10

                KanaITIRAN(ss, ss2) = 0

            Next
        Next


        For ss = 0 To SetugoTenX - 1

            For ss2 = 0 To SetugoTenY - 1

                ' Grid indices are offset by 2, so loop position (0,0) reads cell (2,2).
                Kana1 = Hyo3Kekka1(ss + 2, ss2 + 2)

                ' "*" is stripped before "@" is checked, so "*@X" becomes "X" and sets the flag,
                ' while "@*X" becomes "*X".
                If Microsoft.VisualBasic.Left(Kana1, 1) = "*" Then
                    Kana1 = Mid(Kana1, 2)
                End If


                If Microsoft.VisualBasic.Left(Kana1, 1) = "@" Then
                    Kana1 = Mid(Kana1, 2)
                    KanaNyurokuChk1 = True
                End If

                Kana2 = Hyo3Kekka2(ss + 2, ss2 + 2)

                If Microsoft.VisualBasic.Left(Kana2, 1) = "*" Then
                    Kana2 = Mid(Kana2, 2)
                End If

                If Microsoft.VisualBasic.Left(Kana2, 1) = "@" Then
                    Kana2 = Mid(Kana2, 2)
                    KanaNyurokuChk2 = True
                End If

                ' A name held in several of the eleven slots is counted in each of them, and an
                ' unmatched cell adds nothing.
                For s3 = 0 To 10

                    If Kana1 = KanaITIRAN(0, s3) Then
                        KanaITIRAN(1, s3) = KanaITIRAN(1, s3) + 1
                    End If

                    If Kana2 = KanaITIRAN(0, s3) Then
                        KanaITIRAN(2, s3) = KanaITIRAN(2, s3) + 1
                    End If

                Next

            Next

        Next

    End Sub

End Class
