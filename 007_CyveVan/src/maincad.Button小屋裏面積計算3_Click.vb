' Computes attic area for the third column of inputs, attic and roof weights for three columns,
' and exterior wall lengths by floor, writing each result back to a form box. The attic area
' builds a closed polygon per group from MensekiData rows in the shared
' TakakuX/TakakuY/TakakuCount arrays and applies the shoelace sum. Wall lengths sum KabetyoData
' segments for a floor chosen from Kaidate. The weight buttons read the area boxes and the roof
' buttons read the attic weight boxes, so those must be filled first for current results. Most
' results use the Fix(x*100+0.9)/100 round-up to hundredths.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

	Private Sub Button小屋裏面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算3.Click
		Dim kx As Integer
		Dim FCount As Integer
		Dim kai As Integer
		
		' MenGosa holds one group's doubled signed polygon area; Men accumulates the absolute
		' values over all groups.
		Dim MenGosa As Double
		Dim Men As Double
		
		MenGosa = 0
		Men = 0
        ' This pass only tests whether any row has column 0 = 2, column 7 = 3 and column 8 in
        ' 1..KobetuMensekiCount; the first hit jumps to L1200 for the real calculation.
        For kai = 1 To KobetuMensekiCount
            For FCount = 0 To MensekiCount - 1
                If MensekiData(FCount, 0) = 2 And MensekiData(FCount, 7) = 3 And MensekiData(FCount, 8) = kai Then
                    GoTo L1200
                End If
            Next
        Next
        ' With no such rows, a non-zero 重小屋裏面積(1) is shown instead; zero leaves the text box
        ' unchanged.
        If 重小屋裏面積(1) = 0 Then
            MessageBox.Show("２階床位置の小屋裏ラインは、入力されていませんし、" & vbCr & "小屋裏物置の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            MessageBox.Show("２階床位置の小屋裏ラインは、入力されていませんので、" & vbCr & "入力済みの小屋裏面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Men = 重小屋裏面積(1)
            ' Rounds up to hundredths unless the excess is under 0.001: 12.341 gives 1234.1+0.9 =
            ' 1235, so 12.35, while 12.3405 gives 1234.95, so 12.34.
            Men = Fix(Men * 100 + 0.9) / 100
            Text小屋裏面積3.Text = Format(Men, "0.00")
            Exit Sub
        End If
L1200: 
        ' Each group number kai is one polygon; its rows are taken in array order as consecutive
        ' edges, so they must be stored head to tail.
        For kai = 1 To KobetuMensekiCount
            TakakuCount = 1
            MenGosa = 0
            For FCount = 0 To MensekiCount - 1
                If MensekiData(FCount, 0) = 2 And MensekiData(FCount, 7) = 3 And MensekiData(FCount, 8) = kai Then
                    ' The first edge supplies start and end as vertices 1 and 2; each later edge
                    ' adds only its end point, so TakakuCount is always the next free index. Three
                    ' edges give vertices 1..4 and TakakuCount 5.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(FCount, 1)
                        TakakuY(1) = MensekiData(FCount, 2)
                        TakakuX(2) = MensekiData(FCount, 4)
                        TakakuY(2) = MensekiData(FCount, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(FCount, 4)
                        TakakuY(TakakuCount) = MensekiData(FCount, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next FCount
            ' A group with no rows leaves TakakuCount at 1 and is skipped.
            If TakakuCount > 1 Then
                ' A last vertex within SakuzuGosa of the first in both X and Y is a closing
                ' duplicate: it is snapped to the first point and dropped from the count.
                ' Otherwise the first point is copied just past the last vertex without raising
                ' TakakuCount, so the loop below never reads that copy.
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And _
                    TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                    TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And _
                    TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If
                ' Shoelace sum y_k·(x_{k+1} − x_{k−1}) over vertices 1..TakakuCount-1, with index
                ' 1 wrapping to the last vertex and the last wrapping to 1. For the square
                ' (0,0),(1000,0),(1000,1000),(0,1000) the terms are 0, 0, −1,000,000, −1,000,000,
                ' giving −2,000,000; only its absolute value is added to Men.
                For kx = 1 To TakakuCount - 1
                    If kx = 1 Then
                        MenGosa = (TakakuX(kx + 1) - TakakuX(TakakuCount - 1)) * TakakuY(kx)
                    ElseIf kx = TakakuCount - 1 Then
                        MenGosa = MenGosa + (TakakuX(1) - TakakuX(kx - 1)) * TakakuY(kx)
                    Else
                        MenGosa = MenGosa + (TakakuX(kx + 1) - TakakuX(kx - 1)) * TakakuY(kx)
                    End If
                Next kx
                Men = Men + System.Math.Abs(MenGosa)
            End If
        Next kai
		' Dividing by 2,000,000 halves the doubled sum and scales by 1,000,000, so the square
		' above becomes 1.00.
		Men = Men / 2000000
		Men = Fix(Men * 100 + 0.9) / 100
		Text小屋裏面積3.Text = Format(Men, "0.00")
	End Sub
    
    ''' <summary>
    ''' Attic weight is (荷重 + 積載) × area, rounded up to hundredths; Val reads only a leading number,
    ''' so blank or non-numeric text counts as 0.
    ''' </summary>
    Private Sub Button小屋裏重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏重量計算1.Click
        Dim TextSouWeight1 As Single
        TextSouWeight1 = 0
        TextSouWeight1 = Val(Text小屋裏荷重1.Text) + Val(Text小屋裏積載1.Text)
        TextSouWeight1 = TextSouWeight1 * Val(Text小屋裏面積1.Text)
        TextSouWeight1 = Fix(TextSouWeight1 * 100 + 0.9) / 100
        Text小屋裏重量1.Text = Format(TextSouWeight1, "0.00")
    End Sub
    
    ''' <summary>
    ''' Same formula as column 1, using the column 2 boxes.
    ''' </summary>
    Private Sub Button小屋裏重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏重量計算2.Click
        Dim TextSouWeight2 As Single
        TextSouWeight2 = 0
        TextSouWeight2 = Val(Text小屋裏荷重2.Text) + Val(Text小屋裏積載2.Text)
        TextSouWeight2 = TextSouWeight2 * Val(Text小屋裏面積2.Text)
        TextSouWeight2 = Fix(TextSouWeight2 * 100 + 0.9) / 100
        Text小屋裏重量2.Text = Format(TextSouWeight2, "0.00")
    End Sub
    
    ''' <summary>
    ''' Column 3 reads Text小屋裏面積3, which Button小屋裏面積計算3 fills.
    ''' </summary>
    Private Sub Button小屋裏重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏重量計算3.Click
        Dim TextSouWeight3 As Single
        TextSouWeight3 = 0
        TextSouWeight3 = Val(Text小屋裏荷重3.Text) + Val(Text小屋裏積載3.Text)
        TextSouWeight3 = TextSouWeight3 * Val(Text小屋裏面積3.Text)
        TextSouWeight3 = Fix(TextSouWeight3 * 100 + 0.9) / 100
        Text小屋裏重量3.Text = Format(TextSouWeight3, "0.00")
    End Sub
    
    ''' <summary>
    ''' Unit weight × roof area is rounded and shown alone in the label; the attic and 太陽Ｐ weights
    ''' are then added without further rounding, the total goes to both total boxes, and 建物重量計算 runs
    ''' only after they are set.
    ''' </summary>
    Private Sub Button屋根重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根重量計算1.Click
        Dim TextRoofWeight1 As Single
        TextRoofWeight1 = 0
        TextRoofWeight1 = Val(Text屋根単位重量1.Text) * Val(Text屋根面積1.Text)
        TextRoofWeight1 = Fix(TextRoofWeight1 * 100 + 0.9) / 100
        Label屋根重量1.Text = Format(TextRoofWeight1, "0.00")
        ' Text小屋裏重量1 must already hold the attic weight, as its button writes it, for this total
        ' to be current.
        TextRoofWeight1 = TextRoofWeight1 + Val(Text小屋裏重量1.Text) + Val(Text太陽Ｐ重量1.Text)
        Text屋根重量1.Text = Format(TextRoofWeight1, "0.00")
        Text屋根採用重量1.Text = Format(TextRoofWeight1, "0.00")
        Call 建物重量計算()
    End Sub
    
    ''' <summary>
    ''' Column 2 version, same order of steps.
    ''' </summary>
    Private Sub Button屋根重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根重量計算2.Click
        Dim TextRoofWeight2 As Single
        TextRoofWeight2 = 0
        TextRoofWeight2 = Val(Text屋根単位重量2.Text) * Val(Text屋根面積2.Text)
        TextRoofWeight2 = Fix(TextRoofWeight2 * 100 + 0.9) / 100
        Label屋根重量2.Text = Format(TextRoofWeight2, "0.00")
        TextRoofWeight2 = TextRoofWeight2 + Val(Text小屋裏重量2.Text) + Val(Text太陽Ｐ重量2.Text)
        Text屋根重量2.Text = Format(TextRoofWeight2, "0.00")
        Text屋根採用重量2.Text = Format(TextRoofWeight2, "0.00")
        Call 建物重量計算()
    End Sub
    
    ''' <summary>
    ''' Column 3 version, same order of steps.
    ''' </summary>
    Private Sub Button屋根重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根重量計算3.Click
        Dim TextRoofWeight3 As Single
        TextRoofWeight3 = 0
        TextRoofWeight3 = Val(Text屋根単位重量3.Text) * Val(Text屋根面積3.Text)
        TextRoofWeight3 = Fix(TextRoofWeight3 * 100 + 0.9) / 100
        Label屋根重量3.Text = Format(TextRoofWeight3, "0.00")
        TextRoofWeight3 = TextRoofWeight3 + Val(Text小屋裏重量3.Text) + Val(Text太陽Ｐ重量3.Text)
        Text屋根重量3.Text = Format(TextRoofWeight3, "0.00")
        Text屋根採用重量3.Text = Format(TextRoofWeight3, "0.00")
        Call 建物重量計算()
    End Sub
    
    ''' <summary>
    ''' Column 0 of KabetyoData is matched against Kaidate + 1 and column 7 must be 1, so this box
    ''' holds the top floor: Kaidate 0, 1, 2 select floors 1, 2, 3.
    ''' </summary>
    Private Sub Button外壁長計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button外壁長計算1.Click
        Dim Kx As Integer
        Dim ABCount As Integer
        Dim LineWidth As Single
        Dim LineWidth2 As Single
        ABCount = Kaidate + 1
        LineWidth = 0
        LineWidth2 = 0
        ' The first matching row jumps to L2500; with none, a message names the missing floor, and
        ' an ABCount outside 1..3 exits silently.
        For Kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                GoTo L2500
            End If
        Next Kx
        If ABCount = 3 Then
            MessageBox.Show("３階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf ABCount = 2 Then
            MessageBox.Show("２階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf ABCount = 1 Then
            MessageBox.Show("１階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Exit Sub
L2500: 
        For kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                ' Equal Y or equal X (compared exactly, not with SakuzuGosa) adds the plain
                ' coordinate difference; any other segment adds its Euclidean length.
                If KabetyoData(Kx, 2) = KabetyoData(Kx, 5) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4))
                ElseIf KabetyoData(Kx, 1) = KabetyoData(Kx, 4) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5))
                Else
                    LineWidth2 = System.Math.Sqrt(System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4)) ^ 2 + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5)) ^ 2)
                    LineWidth = LineWidth + LineWidth2
                End If
            End If
        Next Kx
        ' Dividing by 10, then Fix(+0.9)/100, scales the sum by 1/1000 rounded up to hundredths:
        ' 12345 gives 1235.4, Fix 1235, so 12.35.
        LineWidth = Fix((LineWidth / 10) + 0.9) / 100
        Text外壁長1.Text = Format(LineWidth, "0.00")
        ' With Kaidate 0 this box holds floor 1, which is copied to Textベタ基礎外立長.
        If Kaidate = 0 Then
            Textベタ基礎外立長.Text = Format(LineWidth, "0.00")
        End If
    End Sub
    
    ''' <summary>
    ''' This box holds the floor below the top: floor 1 when Kaidate is 1, floor 2 when it is 2. For
    ''' any other Kaidate ABCount stays 0, so only rows with column 0 = 0 match and a miss exits
    ''' with no message.
    ''' </summary>
    Private Sub Button外壁長計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button外壁長計算2.Click
        Dim Kx As Integer
        Dim ABCount As Integer
        Dim LineWidth As Single
        Dim LineWidth2 As Single
        ABCount = 0
        LineWidth = 0
        LineWidth2 = 0
        If Kaidate = 1 Then
            ABCount = 1
        ElseIf Kaidate = 2 Then
            ABCount = 2
        End If
        For Kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                GoTo L2600
            End If
        Next Kx
        If ABCount = 2 Then
            MessageBox.Show("２階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf ABCount = 1 Then
            MessageBox.Show("１階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Exit Sub
L2600: 
        For kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                If KabetyoData(Kx, 2) = KabetyoData(Kx, 5) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4))
                ElseIf KabetyoData(Kx, 1) = KabetyoData(Kx, 4) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5))
                Else
                    LineWidth2 = System.Math.Sqrt(System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4)) ^ 2 + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5)) ^ 2)
                    LineWidth = LineWidth + LineWidth2
                End If
            End If
        Next Kx
        LineWidth = Fix((LineWidth / 10) + 0.9) / 100
        Text外壁長2.Text = Format(LineWidth, "0.00")
        ' With Kaidate 1 this box holds floor 1, so it feeds Textベタ基礎外立長.
        If Kaidate = 1 Then
            Textベタ基礎外立長.Text = Format(LineWidth, "0.00")
        End If
    End Sub
    
    ''' <summary>
    ''' This box always sums floor 1 rows, whatever Kaidate is.
    ''' </summary>
    Private Sub Button外壁長計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button外壁長計算3.Click
        Dim Kx As Integer
        Dim ABCount As Integer
        Dim LineWidth As Single
        Dim LineWidth2 As Single
        ABCount = 0
        LineWidth = 0
        LineWidth2 = 0
        ABCount = 1
        For Kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                GoTo L2600
            End If
        Next Kx
        MessageBox.Show("１階の外壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
L2600: 
        For kx = 0 To KabetyoCount - 1
            If KabetyoData(Kx, 0) = ABCount And KabetyoData(Kx, 7) = 1 Then
                If KabetyoData(Kx, 2) = KabetyoData(Kx, 5) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4))
                ElseIf KabetyoData(Kx, 1) = KabetyoData(Kx, 4) Then
                    LineWidth = LineWidth + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5))
                Else
                    LineWidth2 = System.Math.Sqrt(System.Math.Abs(KabetyoData(Kx, 1) - KabetyoData(Kx, 4)) ^ 2 + System.Math.Abs(KabetyoData(Kx, 2) - KabetyoData(Kx, 5)) ^ 2)
                    LineWidth = LineWidth + LineWidth2
                End If
            End If
        Next Kx
        LineWidth = Fix((LineWidth / 10) + 0.9) / 100
        Text外壁長3.Text = Format(LineWidth, "0.00")
        ' Across the three buttons, Textベタ基礎外立長 only ever receives a floor 1 total; here that
        ' happens when Kaidate is 2.
        If Kaidate = 2 Then
            Textベタ基礎外立長.Text = Format(LineWidth, "0.00")
        End If
    End Sub
End Class
