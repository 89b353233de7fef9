' Shifts every stored drawing coordinate by the offset GentenIDOX and GentenIDOY, adding the
' offset so that a positive GentenIDOX increases each X. When the background-data menu item on
' maincad is checked, only the three DxfData arrays are moved. Otherwise the working data is
' moved: CadData, SinData, NanameSinData, JusokuData, the Hyo3Kekka joint-coordinate tables,
' MensekiData and KabetyoData. In both modes, GenTenIDO_AllCHK chooses between moving every floor
' and moving only the floor held in Kaisu. All of these arrays, counts and offsets are
' module-level state that the routine changes in place, so each call moves the data by the offset
' once more.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1

    '''<summary>
    '''原点移動
    '''</summary>
    '''<remarks></remarks>
    Public Sub GentenIDOALL()
        ' k walks the 1-based record arrays and a walks the 0-based area and wall arrays.
        Dim k, a As Integer
        ' XDa and YDa index the joint columns and rows of the Hyo3Kekka tables, shifted by 2
        ' because index 0 holds the coordinate and the first joint sits at index 2.
        Dim XDa, YDa As Integer
        With maincad
            ' The menu's check state picks the data set: checked moves only the imported
            ' background DXF arrays, unchecked moves the working CAD data below.
            If .バックデータ表示ToolStripMenuItem.Checked = True Then
                ' With the all flag set, all three background arrays move whatever Kaisu holds;
                ' otherwise only the array matching Kaisu 1, 2 or 3 moves, and any other Kaisu
                ' moves nothing.
                If GenTenIDO_AllCHK = True Then
                    If DxfData1count > 0 Then
                        ' Records are stored from index 1 to the count, so index 0 is never
                        ' touched here.
                        For k = 1 To DxfData1count Step 1
                            ' Column 0 holds the record type; type 1 carries two points, (1,2) and
                            ' (3,4), so both ends move, e.g. (100,200)-(300,400) with offset
                            ' (50,-20) becomes (150,180)-(350,380).
                            If DxfData1(k, 0) = 1 Then
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 3) = DxfData1(k, 3) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                                DxfData1(k, 4) = DxfData1(k, 4) + GentenIDOY
                            ElseIf DxfData1(k, 0) = 2 Then
                                ' Type 2 carries a single point in columns 1 and 2, so only that
                                ' point moves and columns 3 and 4 keep their values.
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                            ElseIf DxfData1(k, 0) = 3 Then
                                ' Type 3 is treated like type 2, one point in columns 1 and 2; any
                                ' type other than 1, 2 or 3 is left unmoved.
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                    If DxfData2count > 0 Then
                        For k = 1 To DxfData2count Step 1
                            If DxfData2(k, 0) = 1 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 3) = DxfData2(k, 3) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                                DxfData2(k, 4) = DxfData2(k, 4) + GentenIDOY
                            ElseIf DxfData2(k, 0) = 2 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                            ElseIf DxfData2(k, 0) = 3 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                    If DxfData3count > 0 Then
                        For k = 1 To DxfData3count Step 1
                            If DxfData3(k, 0) = 1 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 3) = DxfData3(k, 3) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                                DxfData3(k, 4) = DxfData3(k, 4) + GentenIDOY
                            ElseIf DxfData3(k, 0) = 2 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                            ElseIf DxfData3(k, 0) = 3 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                ElseIf Kaisu = 1 Then
                    ' Kaisu 1 in per-floor mode moves only DxfData1, using the same per-type rules
                    ' as above.
                    If DxfData1count > 0 Then
                        For k = 1 To DxfData1count Step 1
                            If DxfData1(k, 0) = 1 Then
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 3) = DxfData1(k, 3) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                                DxfData1(k, 4) = DxfData1(k, 4) + GentenIDOY
                            ElseIf DxfData1(k, 0) = 2 Then
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                            ElseIf DxfData1(k, 0) = 3 Then
                                DxfData1(k, 1) = DxfData1(k, 1) + GentenIDOX
                                DxfData1(k, 2) = DxfData1(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                ElseIf Kaisu = 2 Then
                    ' Kaisu 2 moves only DxfData2.
                    If DxfData2count > 0 Then
                        For k = 1 To DxfData2count Step 1
                            If DxfData2(k, 0) = 1 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 3) = DxfData2(k, 3) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                                DxfData2(k, 4) = DxfData2(k, 4) + GentenIDOY
                            ElseIf DxfData2(k, 0) = 2 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                            ElseIf DxfData2(k, 0) = 3 Then
                                DxfData2(k, 1) = DxfData2(k, 1) + GentenIDOX
                                DxfData2(k, 2) = DxfData2(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                ElseIf Kaisu = 3 Then
                    ' Kaisu 3 moves only DxfData3.
                    If DxfData3count > 0 Then
                        For k = 1 To DxfData3count Step 1
                            If DxfData3(k, 0) = 1 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 3) = DxfData3(k, 3) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                                DxfData3(k, 4) = DxfData3(k, 4) + GentenIDOY
                            ElseIf DxfData3(k, 0) = 2 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                            ElseIf DxfData3(k, 0) = 3 Then
                                DxfData3(k, 1) = DxfData3(k, 1) + GentenIDOX
                                DxfData3(k, 2) = DxfData3(k, 2) + GentenIDOY
                            End If
                        Next
                    End If
                End If
                'バックデータ
            Else

                ' In working-data mode the all flag moves every record regardless of its floor
                ' column, and the joint tables too when Kaisu is 1 or 2.
                If GenTenIDO_AllCHK = True Then
                    ' Lines hold start point (1,2) and end point (3,4); both move so length and
                    ' direction stay the same.
                    If LineCount <> 0 Then
                        For k = 1 To LineCount Step 1
                            CadData(k, 1) = CadData(k, 1) + GentenIDOX
                            CadData(k, 3) = CadData(k, 3) + GentenIDOX
                            CadData(k, 2) = CadData(k, 2) + GentenIDOY
                            CadData(k, 4) = CadData(k, 4) + GentenIDOY
                            ' Records whose column 0 is 500 hold an extra point in columns 12 and
                            ' 13, which must move with the line or it would no longer sit in the
                            ' same place relative to it.
                            If CadData(k, 0) = 500 Then
                                CadData(k, 12) = CadData(k, 12) + GentenIDOX
                                CadData(k, 13) = CadData(k, 13) + GentenIDOY
                            End If
                        Next k
                    End If
                    If SinCount <> 0 Then
                        For k = 1 To SinCount Step 1
                            ' SinData type 1 only moves columns 1 and 3 by X, and type 2 only
                            ' moves columns 2 and 4 by Y; the other columns of each record are
                            ' left as they are.
                            If SinData(k, 0) = 1 Then
                                SinData(k, 1) = SinData(k, 1) + GentenIDOX
                                SinData(k, 3) = SinData(k, 3) + GentenIDOX
                            ElseIf SinData(k, 0) = 2 Then
                                ' For type 2 records the X columns stay put, so a pure X offset
                                ' leaves these records unchanged.
                                SinData(k, 2) = SinData(k, 2) + GentenIDOY
                                SinData(k, 4) = SinData(k, 4) + GentenIDOY
                            End If
                        Next k
                    End If
                    ' Diagonal records always move both endpoints in both axes, with no type
                    ' check.
                    If NanameSinCount <> 0 Then
                        For k = 1 To NanameSinCount Step 1
                            NanameSinData(k, 1) = NanameSinData(k, 1) + GentenIDOX
                            NanameSinData(k, 3) = NanameSinData(k, 3) + GentenIDOX
                            NanameSinData(k, 2) = NanameSinData(k, 2) + GentenIDOY
                            NanameSinData(k, 4) = NanameSinData(k, 4) + GentenIDOY
                        Next k
                    End If
                    ' JusokuData moves both endpoints for every record, whatever its column 8
                    ' floor value.
                    If JusokuCount <> 0 Then
                        For k = 1 To JusokuCount Step 1
                            JusokuData(k, 1) = JusokuData(k, 1) + GentenIDOX
                            JusokuData(k, 3) = JusokuData(k, 3) + GentenIDOX
                            JusokuData(k, 2) = JusokuData(k, 2) + GentenIDOY
                            JusokuData(k, 4) = JusokuData(k, 4) + GentenIDOY
                        Next k
                    End If
                    ' The joint tables are only rebuilt for floors 1 and 2; for any other Kaisu
                    ' they stay as they are even in all-floor mode.
                    If Kaisu = 1 Or Kaisu = 2 Then
                        '接合点数 = X 単位 0<=X<= SetugoTenX - 1
                        For XDa = 0 To SetugoTenX - 1 Step 1
                            ' Hyo3Kekka2 must be written from Hyo3Kekka1 before Hyo3Kekka1 itself
                            ' is updated; reversing the two lines would add the offset twice to
                            ' Hyo3Kekka2, e.g. "1000" with offset 500 gives 1500 in both tables as
                            ' written, but 2000 in Hyo3Kekka2 if reversed.
                            Hyo3Kekka2(XDa + 2, 0) = Val(Hyo3Kekka1(XDa + 2, 0)) + GentenIDOX
                            ' Val reads the leading number of the cell, so text that does not
                            ' start with a number counts as 0 and the cell becomes just the
                            ' offset.
                            Hyo3Kekka1(XDa + 2, 0) = Val(Hyo3Kekka1(XDa + 2, 0)) + GentenIDOX
                        Next
                        '接合点数 = Y 単位 0<=Y<= SetugoTenY - 1
                        For YDa = 0 To SetugoTenY - 1 Step 1
                            ' Row 0 holds the Y coordinate of each joint row, mirroring column 0
                            ' for X, and gets the same copy-then-update order.
                            Hyo3Kekka2(0, YDa + 2) = Val(Hyo3Kekka1(0, YDa + 2)) + GentenIDOY
                            Hyo3Kekka1(0, YDa + 2) = Val(Hyo3Kekka1(0, YDa + 2)) + GentenIDOY
                        Next
                    End If
                    ''選択面積
                    For a = 0 To MensekiCount - 1 Step 1
                        ' Area records are 0-based, from 0 to MensekiCount - 1, with two points in
                        ' columns (1,2) and (4,5); column 3 lies between them and is not moved.
                        MensekiData(a, 1) = MensekiData(a, 1) + GentenIDOX
                        MensekiData(a, 2) = MensekiData(a, 2) + GentenIDOY
                        MensekiData(a, 4) = MensekiData(a, 4) + GentenIDOX
                        MensekiData(a, 5) = MensekiData(a, 5) + GentenIDOY
                    Next
                    '壁長さ (壁面数分)
                    For a = 0 To KabetyoCount - 1 Step 1
                        ' Wall-length records use the same layout as the area records: 0-based,
                        ' points in (1,2) and (4,5), column 3 unmoved.
                        KabetyoData(a, 1) = KabetyoData(a, 1) + GentenIDOX
                        KabetyoData(a, 2) = KabetyoData(a, 2) + GentenIDOY
                        KabetyoData(a, 4) = KabetyoData(a, 4) + GentenIDOX
                        KabetyoData(a, 5) = KabetyoData(a, 5) + GentenIDOY
                    Next
                Else
                    ' Per-floor mode moves only the records whose floor column matches Kaisu;
                    ' records for other floors keep their old coordinates.
                    If LineCount <> 0 Then
                        For k = 1 To LineCount Step 1
                            ' Column 8 holds the floor a line belongs to.
                            If CadData(k, 8) = Kaisu Then
                                CadData(k, 1) = CadData(k, 1) + GentenIDOX
                                CadData(k, 3) = CadData(k, 3) + GentenIDOX
                                CadData(k, 2) = CadData(k, 2) + GentenIDOY
                                CadData(k, 4) = CadData(k, 4) + GentenIDOY
                                ' The column 12 and 13 point moves only when its line belongs to
                                ' the current floor, so it stays aligned with that line.
                                If CadData(k, 0) = 500 Then
                                    CadData(k, 12) = CadData(k, 12) + GentenIDOX
                                    CadData(k, 13) = CadData(k, 13) + GentenIDOY
                                End If
                            End If
                        Next k
                    End If
                    ' SinData and NanameSinData have no floor column checked here, so they move
                    ' only while floor 1 is current and stay fixed when another floor is moved
                    ' alone.
                    If Kaisu = 1 Then
                        If SinCount <> 0 Then
                            For k = 1 To SinCount Step 1
                                If SinData(k, 0) = 1 Then
                                    SinData(k, 1) = SinData(k, 1) + GentenIDOX
                                    SinData(k, 3) = SinData(k, 3) + GentenIDOX
                                ElseIf SinData(k, 0) = 2 Then
                                    SinData(k, 2) = SinData(k, 2) + GentenIDOY
                                    SinData(k, 4) = SinData(k, 4) + GentenIDOY
                                End If
                            Next k
                        End If
                        If NanameSinCount <> 0 Then
                            For k = 1 To NanameSinCount Step 1
                                NanameSinData(k, 1) = NanameSinData(k, 1) + GentenIDOX
                                NanameSinData(k, 3) = NanameSinData(k, 3) + GentenIDOX
                                NanameSinData(k, 2) = NanameSinData(k, 2) + GentenIDOY
                                NanameSinData(k, 4) = NanameSinData(k, 4) + GentenIDOY
                            Next
                        End If
                    End If
                    ' JusokuData is filtered by its own column 8 floor value, just like CadData.
                    If JusokuCount <> 0 Then
                        For k = 1 To JusokuCount Step 1
                            ' Records for other floors are skipped, so moving floor 1 leaves floor
                            ' 2's records in place.
                            If JusokuData(k, 8) = Kaisu Then
                                JusokuData(k, 1) = JusokuData(k, 1) + GentenIDOX
                                JusokuData(k, 3) = JusokuData(k, 3) + GentenIDOX
                                JusokuData(k, 2) = JusokuData(k, 2) + GentenIDOY
                                JusokuData(k, 4) = JusokuData(k, 4) + GentenIDOY
                            End If
                        Next k
                    End If
                    If Kaisu = 1 Then '１階の時は新規表、２階の時は既存表追加
                        '１階は原点座標の追加
                        '接合点数 = X 単位 0<=X<= SetugoTenX - 1
                        For XDa = 0 To SetugoTenX - 1 Step 1
                            ' For floor 1 only Hyo3Kekka1 is updated in place; Hyo3Kekka2 is left
                            ' as it was.
                            Hyo3Kekka1(XDa + 2, 0) = Val(Hyo3Kekka1(XDa + 2, 0)) + GentenIDOX
                        Next
                        '接合点数 = Y 単位 0<=Y<= SetugoTenY - 1
                        For YDa = 0 To SetugoTenY - 1 Step 1
                            Hyo3Kekka1(0, YDa + 2) = Val(Hyo3Kekka1(0, YDa + 2)) + GentenIDOY
                        Next
                    ElseIf Kaisu = 2 Then '２階表
                        '接合点数 = X 単位 0<=X<= SetugoTenX - 1
                        For XDa = 0 To SetugoTenX - 1 Step 1
                            ' For floor 2, Hyo3Kekka2 is rebuilt from the floor 1 table plus the
                            ' offset, and Hyo3Kekka1 itself is not changed.
                            Hyo3Kekka2(XDa + 2, 0) = Val(Hyo3Kekka1(XDa + 2, 0)) + GentenIDOX
                        Next
                        '接合点数 = Y 単位 0<=Y<= SetugoTenY - 1
                        For YDa = 0 To SetugoTenY - 1 Step 1
                            ' The Y row of the floor 2 table is rebuilt the same way, taking floor
                            ' 1's values and adding GentenIDOY.
                            Hyo3Kekka2(0, YDa + 2) = Val(Hyo3Kekka1(0, YDa + 2)) + GentenIDOY
                        Next
                    End If
                    For a = 0 To MensekiCount - 1 Step 1
                        ' Column 0 of an area record holds its floor, so only areas on the current
                        ' floor move.
                        If MensekiData(a, 0) = Kaisu Then
                            MensekiData(a, 1) = MensekiData(a, 1) + GentenIDOX
                            MensekiData(a, 2) = MensekiData(a, 2) + GentenIDOY
                            MensekiData(a, 4) = MensekiData(a, 4) + GentenIDOX
                            MensekiData(a, 5) = MensekiData(a, 5) + GentenIDOY
                        End If
                    Next
                    '壁長さ (壁面数分)
                    For a = 0 To KabetyoCount - 1 Step 1
                        ' Wall records are filtered by the floor in column 0 in the same way, so
                        ' walls on other floors keep their coordinates.
                        If KabetyoData(a, 0) = Kaisu Then
                            KabetyoData(a, 1) = KabetyoData(a, 1) + GentenIDOX
                            KabetyoData(a, 2) = KabetyoData(a, 2) + GentenIDOY
                            KabetyoData(a, 4) = KabetyoData(a, 4) + GentenIDOX
                            KabetyoData(a, 5) = KabetyoData(a, 5) + GentenIDOY
                        End If
                    Next
                End If
            End If
        End With

    End Sub


End Module
