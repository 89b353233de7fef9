' Writes room labels and a few fixed fragments into a DXF file that is already open on the shared
' file number fileNO, one PrintLine per group code or value. Each labeling routine scans the
' shared CadData table for rows whose column 9 matches a shape number, whose column 8 equals MMKai
' and whose column 0 picks the shape type (2, 500 or 5). From those rows it derives an anchor
' point and writes a TEXT entity on layer 20, skipping rows whose column 14 is 1. DXF_Hakidasi1
' and DXF_Hakidasi2 bracket a TEXT entity whose point, height and string the caller writes in
' between. Every entity starts with its name and ends with the "  0" group code, so each call must
' follow a "  0" already in the file.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound values read by DXF_Hakidasi2 and DXF_Hakidasi3, which the caller must assign
    ''' first; HeyaHyojiTakakuDXF declares locals with the same names and so never changes these.
    ''' </summary>
    Dim dInjiLeft, dInjiTop, dMojiP As Object    'DXF

    Private Sub HeyaHyojiDXF()
        Dim xx As Integer
        Dim Kaku4No As Integer
        Dim Kaku4Sen As Integer
        Dim TextData As String = ""
        ' Nothing is written when there are no lines or no four-sided shapes.
        If LineCount > 0 And Kaku4Count > 0 Then
            For Kaku4No = 1 To Kaku4Count
                ' Counts the matching edges of this shape; only the first four feed the box, and a
                ' fifth or later edge matches no branch and is ignored.
                Kaku4Sen = 0
                For xx = 1 To LineCount
                    If CadData(xx, 9) = Kaku4No And CadData(xx, 8) = MMKai And CadData(xx, 0) = 2 Then

                        Kaku4Sen = Kaku4Sen + 1
                        If Kaku4Sen = 1 Then
                            ' The first edge seeds the box, ordering each endpoint pair so that
                            ' wxx1<=wxx2 and wyy1<=wyy2; these are class-level values that would
                            ' otherwise carry over from the previous shape.
                            If CadData(xx, 1) <= CadData(xx, 3) Then
                                wxx1 = CadData(xx, 1)
                                wxx2 = CadData(xx, 3)
                            Else
                                wxx2 = CadData(xx, 1)
                                wxx1 = CadData(xx, 3)
                            End If
                            If CadData(xx, 2) <= CadData(xx, 4) Then
                                wyy1 = CadData(xx, 2)
                                wyy2 = CadData(xx, 4)
                            Else
                                wyy2 = CadData(xx, 2)
                                wyy1 = CadData(xx, 4)
                            End If

                        ElseIf Kaku4Sen = 2 Or Kaku4Sen = 3 Or Kaku4Sen = 4 Then

                            ' Edges two to four only widen the box, comparing their smaller
                            ' endpoint with the minimum and their larger endpoint with the
                            ' maximum.
                            If CadData(xx, 1) <= CadData(xx, 3) Then
                                If wxx1 > CadData(xx, 1) Then
                                    wxx1 = CadData(xx, 1)
                                End If
                                If wxx2 < CadData(xx, 3) Then
                                    wxx2 = CadData(xx, 3)
                                End If
                            Else
                                If wxx1 > CadData(xx, 3) Then
                                    wxx1 = CadData(xx, 3)
                                End If
                                If wxx2 < CadData(xx, 1) Then
                                    wxx2 = CadData(xx, 1)
                                End If
                            End If

                            If CadData(xx, 2) <= CadData(xx, 4) Then
                                If wyy1 > CadData(xx, 2) Then
                                    wyy1 = CadData(xx, 2)
                                End If
                                If wyy2 < CadData(xx, 4) Then
                                    wyy2 = CadData(xx, 4)
                                End If
                            Else
                                If wyy1 > CadData(xx, 4) Then
                                    wyy1 = CadData(xx, 4)
                                End If
                                If wyy2 < CadData(xx, 2) Then
                                    wyy2 = CadData(xx, 2)
                                End If
                            End If
                        End If

                        ' Output waits for the fourth edge so the box covers the whole outline;
                        ' the label and the hide flag come from that fourth row.
                        If Kaku4Sen = 4 Then
                            TextData = CadData(xx, 5)
                            SitumeiHyoji = CadData(xx, 14)
                            ' Continue For moves to the next row of the inner loop, so a hidden
                            ' label is simply not written.
                            If SitumeiHyoji = 1 Then Continue For

                            ' Entity body: layer 20 (group 8), color 3 (62), insertion point
                            ' (10/20), height 250 (40), string (1), width factor (41) and rotation
                            ' 0 (50).
                            PrintLine(fileNO, "TEXT")
                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "20")    ' 図面枠20番固定
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                            PrintLine(fileNO, " 10")

                            ' Centers the text on the box midpoint after subtracting the
                            ' DxfWidthX(0) offset and half of an assumed 200 units per character;
                            ' e.g. box x 1000..5000, offset 0, label "ABC" gives 3000 - 300 =
                            ' 2700.
                            PrintLine(fileNO, (wxx1 + wxx2) / 2 - DxfWidthX(0) - Len(TextData) * 200 / 2)
                            PrintLine(fileNO, " 20")
                            ' Lowers the point by half the 250 text height; box y 2000..4000 with
                            ' offset 0 gives 3000 - 125 = 2875.
                            PrintLine(fileNO, (wyy1 + wyy2) / 2 - DxfWidthY(0) - 125)
                            PrintLine(fileNO, " 40")
                            PrintLine(fileNO, "250.0")
                            PrintLine(fileNO, "  1")
                            PrintLine(fileNO, TextData)
                            PrintLine(fileNO, " 41")
                            ' Width factor is 0 when DxfCADType is 1, otherwise 0.8.
                            If DxfCADType = 1 Then '古いCAD
                                PrintLine(fileNO, "0")
                            Else
                                PrintLine(fileNO, "0.8")
                            End If
                            PrintLine(fileNO, " 50")
                            PrintLine(fileNO, "0")
                            PrintLine(fileNO, "  0")
                        End If
                    End If

                Next
            Next


        End If
    End Sub

    Private Sub HeyaHyojiTakakuDXF()

        Dim xx As Integer
        Dim TakakuYukaNo As Integer
        ' These Single locals shadow the class fields, so the position read here never reaches
        ' DXF_Hakidasi3.
        Dim dInjiLeft, dInjiTop As Single    'DXF
        Dim Kaku4Sen As Integer
        Dim TextData As String = ""
        If LineCount > 0 And TakakuYukaCount > 0 Then
            For TakakuYukaNo = 1 To TakakuYukaCount
                Kaku4Sen = 0
                TextData = ""
                ' Only the first text row (type 500) for each floor number is used; GoTo jj leaves
                ' the scan at that row.
                For xx = 1 To LineCount
                    If CadData(xx, 9) = TakakuYukaNo And CadData(xx, 8) = MMKai And CadData(xx, 0) = 500 Then '文字

                        Kaku4Sen = 1
                        ' Keeps the string only when Val reads it as 0, e.g. "Kitchen" or "0"; a
                        ' string such as "12" leaves TextData empty, and the entity is still
                        ' written.
                        If Val(CadData(xx, 5)) = 0 Then
                            TextData = CadData(xx, 5)
                        End If

                        SitumeiHyoji = CadData(xx, 14)
                        ' The position comes straight from columns 12 and 13 of that row, not from
                        ' outline geometry.
                        dInjiLeft = CadData(xx, 12)    'DXFだけ
                        dInjiTop = CadData(xx, 13)
                        GoTo jj
                    End If
                Next
                ' Reached only when no row matched, so this number writes nothing.
                Continue For
jj:
                ' SitumeiHyoji still holds the matched row's flag, set just before the jump.
                If SitumeiHyoji = 1 Then Continue For

                PrintLine(fileNO, "TEXT")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "20")    ' 図面枠20番固定
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     3")
                PrintLine(fileNO, " 10")

                ' Applies the same horizontal centering and 125 downward shift as the rectangle
                ' labels to the stored point.
                PrintLine(fileNO, dInjiLeft - DxfWidthX(0) - Len(TextData) * 200 / 2)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop - DxfWidthY(0) - 125)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, "250.0")
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, TextData)
                PrintLine(fileNO, " 41")
                If DxfCADType = 1 Then '古いCAD
                    PrintLine(fileNO, "0")
                Else
                    PrintLine(fileNO, "0.8")
                End If
                PrintLine(fileNO, " 50")
                PrintLine(fileNO, "0")
                PrintLine(fileNO, "  0")

            Next
        End If
    End Sub


    Private Sub SankakuPaintDXF2()
        Dim xx As Integer
        Dim TextData As String = ""

        ' Object arrays make the averaging below late-bound.
        Dim X(4) As Object
        Dim Y(4) As Object

        If LineCount = 0 Or Kaku3Count = 0 Then Exit Sub
        Dim Kaku3No As Integer
        Dim Kaku3Sen As Integer
        For Kaku3No = 1 To Kaku3Count
            Kaku3Sen = 0

            For xx = 1 To LineCount
                If CadData(xx, 9) = Kaku3No And CadData(xx, 8) = MMKai And CadData(xx, 0) = 5 Then


                    Kaku3Sen = Kaku3Sen + 1
                    ' Each matching row contributes only its start point (columns 1 and 2); the
                    ' first three rows form the triangle.
                    If Kaku3Sen = 1 Then
                        X(0) = CadData(xx, 1)
                        Y(0) = CadData(xx, 2)
                        X(3) = CadData(xx, 1)
                        Y(3) = CadData(xx, 2)

                    ElseIf Kaku3Sen = 2 Then
                        X(1) = CadData(xx, 1)
                        Y(1) = CadData(xx, 2)

                    Else
                        ' The Else branch runs for the third matching row and for any later one,
                        ' so every later row writes one more label at the same centroid with its
                        ' own text.
                        If Kaku3Sen = 3 Then
                            X(2) = CadData(xx, 1)
                            Y(2) = CadData(xx, 2)
                        End If

                        TextData = CadData(xx, 5)
                        SitumeiHyoji = CadData(xx, 14)
                        If SitumeiHyoji = 1 Then Continue For
                        PrintLine(fileNO, "TEXT")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "20")    ' 図面枠20番固定
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")
                        PrintLine(fileNO, " 10")

                        ' Centroid of the three start points, then the usual centering; e.g.
                        ' (0,0), (3000,0), (0,3000) with zero offsets and a two-character label
                        ' gives x 1000 - 200 = 800 and y 1000 - 125 = 875.
                        PrintLine(fileNO, (X(0) + X(1) + X(2)) / 3 - DxfWidthX(0) - Len(TextData) * 200 / 2)
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, (Y(0) + Y(1) + Y(2)) / 3 - DxfWidthY(0) - 125)
                        PrintLine(fileNO, " 40")
                        PrintLine(fileNO, "250.0")
                        PrintLine(fileNO, "  1")
                        PrintLine(fileNO, TextData)
                        PrintLine(fileNO, " 41")
                        If DxfCADType = 1 Then '古いCAD
                            PrintLine(fileNO, "0")
                        Else
                            PrintLine(fileNO, "0.8")
                        End If
                        PrintLine(fileNO, " 50")
                        PrintLine(fileNO, "0")
                        PrintLine(fileNO, "  0")

                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes only the entity name, layer 10 and color 3; the caller must write the point, height
    ''' and string groups before calling DXF_Hakidasi2.
    ''' </summary>
    Private Sub DXF_Hakidasi1()
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "10")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     3")
    End Sub

    ''' <summary>
    ''' Closes a TEXT entity opened by DXF_Hakidasi1 with its width factor, rotation 0 and the
    ''' ending group code.
    ''' </summary>
    Private Sub DXF_Hakidasi2()
        PrintLine(fileNO, " 41")
        If DxfCADType = 1 Then '古いCAD
            PrintLine(fileNO, "0")
        Else
            ' dMojiP must be set before this call, because it is written as the width factor.
            PrintLine(fileNO, dMojiP)
        End If
        PrintLine(fileNO, " 50")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "  0")

    End Sub
    ''' <summary>
    ''' Writes a continuous LINE on layer 11 in color 5, running 18100 units to the right of
    ''' (dInjiLeft, dInjiTop) with both ends at the same y.
    ''' </summary>
    Private Sub DXF_Hakidasi3()
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
    End Sub

End Class
