' Geometric lookups over the shared line table CadData (rows 1 to LineCount, column 0 a kind code,
' columns 1 to 4 two endpoints, column 8 a level number) decide whether something on the level
' below supports a given segment or point, within the tolerance SakuzuGosa. The two Tyokka checks
' read their input from TyokkaZahyo (indices 1 to 4 the coordinates, 5 the level) and report only
' by setting TyokkaZahyo(0) to 1, so callers must clear that flag before each call.
' Ippan_TorisinChk sets TorisinHenNO to 1000 when a kind-4 line lies on the selected SinData row,
' and 壁長さ属性編集 mirrors a wall attribute onto radio buttons. Two small helper classes count
' Shift_JIS bytes and show or hide tab pages.
Option Strict Off
Option Explicit On


Partial Module Module1


    ''' <summary>
    ''' Searches the level below (column 8 equal to TyokkaZahyo(5) minus 1) for a kind-4 line that
    ''' is parallel to the segment, lies on its shared coordinate within SakuzuGosa, and either
    ''' contains the segment or lies inside it; partial overlaps do not count. Example with
    ''' SakuzuGosa 1: a segment from 100 to 200 at coordinate 50 matches a line from 0 to 300 at 50
    ''' or one from 120 to 180 at 50, but not one from 150 to 300. Segments where neither coordinate
    ''' pair is equal are skipped entirely.
    ''' </summary>
    Sub TyokkaKabeHantei()
        Dim KariCount As Integer


        'X軸方向が同一の場合
        If TyokkaZahyo(2) = TyokkaZahyo(4) Then

            ' Indices 2 and 4 are equal, so the range compared runs along indices 1 and 3.
            For KariCount = 1 To LineCount Step 1
                '直下の壁面をチェック
                If CadData(KariCount, 8) = TyokkaZahyo(5) - 1 _
                And CadData(KariCount, 0) = 4 _
                And CadData(KariCount, 2) = CadData(KariCount, 4) _
                And CadData(KariCount, 2) >= TyokkaZahyo(2) - SakuzuGosa _
                And CadData(KariCount, 2) <= TyokkaZahyo(2) + SakuzuGosa Then

                    ' Line stored in ascending order, so column 1 is its low end and column 3 its
                    ' high end; lines with equal ends fall to the ElseIf branches below.
                    If CadData(KariCount, 1) < CadData(KariCount, 3) Then


                        ' First test: both segment ends fall inside the line's range widened by
                        ' SakuzuGosa. The ElseIf instead checks that both line ends fall inside
                        ' the segment, written twice so either segment direction works.
                        If TyokkaZahyo(1) >= CadData(KariCount, 1) - SakuzuGosa _
                        And TyokkaZahyo(3) >= CadData(KariCount, 1) - SakuzuGosa _
                        And TyokkaZahyo(1) <= CadData(KariCount, 3) + SakuzuGosa _
                        And TyokkaZahyo(3) <= CadData(KariCount, 3) + SakuzuGosa Then

                            TyokkaZahyo(0) = 1
                            Exit For

                        ElseIf (CadData(KariCount, 1) >= TyokkaZahyo(1) - SakuzuGosa _
                        And CadData(KariCount, 3) >= TyokkaZahyo(1) - SakuzuGosa _
                        And CadData(KariCount, 1) <= TyokkaZahyo(3) + SakuzuGosa _
                        And CadData(KariCount, 3) <= TyokkaZahyo(3) + SakuzuGosa) _
                        Or (CadData(KariCount, 1) >= TyokkaZahyo(3) - SakuzuGosa _
                        And CadData(KariCount, 3) >= TyokkaZahyo(3) - SakuzuGosa _
                        And CadData(KariCount, 1) <= TyokkaZahyo(1) + SakuzuGosa _
                        And CadData(KariCount, 3) <= TyokkaZahyo(1) + SakuzuGosa) Then

                            TyokkaZahyo(0) = 1
                            Exit For
                        End If

                        'd点の場合
                    ElseIf TyokkaZahyo(1) >= CadData(KariCount, 3) - SakuzuGosa _
                        And TyokkaZahyo(3) >= CadData(KariCount, 3) - SakuzuGosa _
                        And TyokkaZahyo(1) <= CadData(KariCount, 1) + SakuzuGosa _
                        And TyokkaZahyo(3) <= CadData(KariCount, 1) + SakuzuGosa Then
                        ' Reversed line (column 1 greater than column 3): the same containment
                        ' test with columns 3 and 1 as low and high ends.
                        TyokkaZahyo(0) = 1
                        Exit For

                        'a点の場合
                    ElseIf (CadData(KariCount, 1) >= TyokkaZahyo(3) - SakuzuGosa _
                        And CadData(KariCount, 3) >= TyokkaZahyo(3) - SakuzuGosa _
                        And CadData(KariCount, 1) <= TyokkaZahyo(1) + SakuzuGosa _
                        And CadData(KariCount, 3) <= TyokkaZahyo(1) + SakuzuGosa) _
                        Or (CadData(KariCount, 1) >= TyokkaZahyo(1) - SakuzuGosa _
                        And CadData(KariCount, 3) >= TyokkaZahyo(1) - SakuzuGosa _
                        And CadData(KariCount, 1) <= TyokkaZahyo(3) + SakuzuGosa _
                        And CadData(KariCount, 3) <= TyokkaZahyo(3) + SakuzuGosa) Then

                        ' Line inside the segment, for either segment direction; the first match
                        ' ends the loop, so later rows are not examined.
                        TyokkaZahyo(0) = 1
                        Exit For
                    End If


                End If
            Next


        ElseIf TyokkaZahyo(1) = TyokkaZahyo(3) Then

            ' Mirror case: indices 1 and 3 are equal, so the line must have equal columns 1 and 3
            ' near that value, and the range is compared along indices 2 and 4 with the same
            ' containment rules as above.
            For KariCount = 1 To LineCount Step 1
                '直下の壁面をチェック
                If CadData(KariCount, 8) = TyokkaZahyo(5) - 1 _
                And CadData(KariCount, 0) = 4 _
                And CadData(KariCount, 1) = CadData(KariCount, 3) _
                And CadData(KariCount, 1) >= TyokkaZahyo(1) - SakuzuGosa _
                And CadData(KariCount, 1) <= TyokkaZahyo(1) + SakuzuGosa Then

                    If CadData(KariCount, 2) < CadData(KariCount, 4) Then


                        If TyokkaZahyo(2) >= CadData(KariCount, 2) - SakuzuGosa _
                        And TyokkaZahyo(4) >= CadData(KariCount, 2) - SakuzuGosa _
                        And TyokkaZahyo(2) <= CadData(KariCount, 4) + SakuzuGosa _
                        And TyokkaZahyo(4) <= CadData(KariCount, 4) + SakuzuGosa Then

                            TyokkaZahyo(0) = 1
                            Exit For

                        ElseIf (CadData(KariCount, 2) >= TyokkaZahyo(2) - SakuzuGosa _
                        And CadData(KariCount, 4) >= TyokkaZahyo(2) - SakuzuGosa _
                        And CadData(KariCount, 2) <= TyokkaZahyo(4) + SakuzuGosa _
                        And CadData(KariCount, 4) <= TyokkaZahyo(4) + SakuzuGosa) _
                        Or (CadData(KariCount, 2) >= TyokkaZahyo(4) - SakuzuGosa _
                        And CadData(KariCount, 4) >= TyokkaZahyo(4) - SakuzuGosa _
                        And CadData(KariCount, 2) <= TyokkaZahyo(2) + SakuzuGosa _
                        And CadData(KariCount, 4) <= TyokkaZahyo(2) + SakuzuGosa) Then

                            TyokkaZahyo(0) = 1
                            Exit For
                        End If

                        'd点の場合
                    ElseIf TyokkaZahyo(2) >= CadData(KariCount, 4) - SakuzuGosa _
                        And TyokkaZahyo(4) >= CadData(KariCount, 4) - SakuzuGosa _
                        And TyokkaZahyo(2) <= CadData(KariCount, 2) + SakuzuGosa _
                        And TyokkaZahyo(4) <= CadData(KariCount, 2) + SakuzuGosa Then
                        TyokkaZahyo(0) = 1
                        Exit For

                        'a点の場合
                    ElseIf (CadData(KariCount, 2) >= TyokkaZahyo(4) - SakuzuGosa _
                        And CadData(KariCount, 4) >= TyokkaZahyo(4) - SakuzuGosa _
                        And CadData(KariCount, 2) <= TyokkaZahyo(2) + SakuzuGosa _
                        And CadData(KariCount, 4) <= TyokkaZahyo(2) + SakuzuGosa) _
                        Or (CadData(KariCount, 2) >= TyokkaZahyo(2) - SakuzuGosa _
                        And CadData(KariCount, 4) >= TyokkaZahyo(2) - SakuzuGosa _
                        And CadData(KariCount, 2) <= TyokkaZahyo(4) + SakuzuGosa _
                        And CadData(KariCount, 4) <= TyokkaZahyo(4) + SakuzuGosa) Then

                        TyokkaZahyo(0) = 1
                        Exit For
                    End If


                End If
            Next


        End If

    End Sub

    '直下が柱かどうか判定する
    Sub TyokkaHasiraHantei()
        Dim KariCount As Integer

        ' Point match only: TyokkaZahyo(1) and (2) must lie within SakuzuGosa of a lower-level
        ' record's start point (kinds 4, 41 or 6) or end point (kinds 4 or 41 only, so a kind-6
        ' record is matched by its start alone). Example: point (100, 50) with tolerance 1 matches
        ' a record starting at (100.5, 49.6).
        For KariCount = 1 To LineCount Step 1

            ' AndAlso skips the coordinate comparison when the level or kind differs; the And
            ' operators inside each group still evaluate every term.
            If (CadData(KariCount, 8) = TyokkaZahyo(5) - 1 And (CadData(KariCount, 0) = 4 Or CadData(KariCount, 0) = 41 Or CadData(KariCount, 0) = 6)) _
                    AndAlso (TyokkaZahyo(1) >= CadData(KariCount, 1) - SakuzuGosa _
                    And TyokkaZahyo(1) <= CadData(KariCount, 1) + SakuzuGosa _
                    And TyokkaZahyo(2) >= CadData(KariCount, 2) - SakuzuGosa _
                    And TyokkaZahyo(2) <= CadData(KariCount, 2) + SakuzuGosa) Then
                TyokkaZahyo(0) = 1
                Exit For

            ElseIf (CadData(KariCount, 8) = TyokkaZahyo(5) - 1 And (CadData(KariCount, 0) = 4 Or CadData(KariCount, 0) = 41)) _
                    AndAlso (TyokkaZahyo(1) >= CadData(KariCount, 3) - SakuzuGosa _
                    And TyokkaZahyo(1) <= CadData(KariCount, 3) + SakuzuGosa _
                    And TyokkaZahyo(2) >= CadData(KariCount, 4) - SakuzuGosa _
                    And TyokkaZahyo(2) <= CadData(KariCount, 4) + SakuzuGosa) Then
                TyokkaZahyo(0) = 1
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Checks whether any kind-4 line lies on SinData row TorisinHenNO: type 1 compares both ends'
    ''' columns 1 and 3 with SinData column 1, type 2 compares columns 2 and 4 with SinData column
    ''' 2, each within SakuzuGosa. With no hit, or any other type, TorisinHenNO is left unchanged.
    ''' Val converts each value to a number, so a non-numeric entry reads as 0.
    ''' </summary>
    Sub Ippan_TorisinChk()
        Dim KariCount As Integer

        KariCount = 0
        If SinData(TorisinHenNO, 0) = 1 Then
            For KariCount = 1 To LineCount
                If CadData(KariCount, 0) = 4 And Val(CadData(KariCount, 1)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 1)) And _
                        Val(CadData(KariCount, 1)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 1)) And _
                        Val(CadData(KariCount, 3)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 1)) And _
                        Val(CadData(KariCount, 3)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 1)) Then
                    ' GoTo jumps past the Exit Sub to the only place that changes TorisinHenNO.
                    GoTo Tori_NoChk
                End If
            Next
            Exit Sub
        ElseIf SinData(TorisinHenNO, 0) = 2 Then
            For KariCount = 1 To LineCount
                If CadData(KariCount, 0) = 4 And Val(CadData(KariCount, 2)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 2)) And _
                        Val(CadData(KariCount, 2)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 2)) And _
                        Val(CadData(KariCount, 4)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 2)) And _
                        Val(CadData(KariCount, 4)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 2)) Then
                    GoTo Tori_NoChk
                End If
            Next
            Exit Sub
        Else
            Exit Sub
        End If
Tori_NoChk:
        TorisinHenNO = 1000
    End Sub

    '壁長さ属性編集
    Sub 壁長さ属性編集()

        '壁線が布平家部の場合
        If Val(KabetyoData(WWorkLine, 6)) = 1 Then
            zokuseihensyu.Radio布平家部.Checked = True

        ElseIf Val(KabetyoData(WWorkLine, 6)) = 2 Then
            zokuseihensyu.Radio布２階建以上.Checked = True
        Else
            ' Any value other than 1 or 2, including empty or non-numeric text that Val reads as
            ' 0, selects this button.
            zokuseihensyu.Radio布算定無し.Checked = True
        End If

    End Sub

    Public Class VBStrings
        ''' <summary>
        ''' Returns the length of stTarget in Shift_JIS bytes rather than characters: full-width
        ''' characters count 2 and ASCII characters 1, so "あA" gives 3.
        ''' </summary>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

            Return enc.GetByteCount(stTarget)
        End Function

    End Class

    ''' <summary>
    ''' Hides and shows tab pages without losing them: it keeps every page present at construction,
    ''' in its original order, and rebuilds the control's TabPages from those marked visible.
    ''' </summary>
    Public Class TabPageManager
        Private Class TabPageInfo
            Public TabPage As TabPage
            Public Visible As Boolean

            Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
                Me.TabPage = page
                Me.Visible = v
            End Sub
        End Class

        Private _tabPageInfos As TabPageInfo()
        Private _tabControl As TabControl

        ''' <summary>
        ''' Must be created while all pages are still in the control; pages added later are not
        ''' tracked and would be dropped by the next rebuild.
        ''' </summary>
        Public Sub New(ByVal crl As TabControl)
            _tabControl = crl
            _tabPageInfos = New TabPageInfo(_tabControl.TabPages.Count - 1) {}
            For i As Integer = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
            Next
        End Sub

        ''' <summary>
        ''' index refers to the original page order, not the current visible position, and an
        ''' out-of-range index throws. Example: with pages A, B, C, hiding 1 leaves A, C, and
        ''' showing 1 again restores A, B, C rather than appending B.
        ''' </summary>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
            ' No change requested, so the clear-and-rebuild is skipped.
            If _tabPageInfos(index).Visible = v Then
                Return
            End If
            _tabPageInfos(index).Visible = v
            ' Layout is suspended so clearing and re-adding the pages triggers a single layout
            ' pass at ResumeLayout.
            _tabControl.SuspendLayout()
            _tabControl.TabPages.Clear()
            For i As Integer = 0 To _tabPageInfos.Length - 1
                If _tabPageInfos(i).Visible Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next
            _tabControl.ResumeLayout()
        End Sub
    End Class

End Module
