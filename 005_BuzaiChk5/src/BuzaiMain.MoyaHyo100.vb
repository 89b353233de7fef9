' Fills the two-by-two MoyaHyo string table with size labels looked up from the form's
' TarukiKikaku, ChiikiMokuzai, SekisetuMokuzai, TokyuMokuzai and YaneSiage fields. It reads only
' those fields and writes only MoyaHyo, so the selections must be set before the call and anything
' that reads MoyaHyo should run after it. The lookup is three levels deep: TarukiKikaku chooses
' one of two tables, the region, snow depth and grade choose a case, and YaneSiage decides whether
' row 1 holds bracketed sizes or is blanked.
Imports System.Drawing.Printing

Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row 0 of MoyaHyo is filled in every matched case; row 1 is either two bracketed sizes or two
    ''' empty strings. If no case matches, the method writes nothing, and MoyaHyo keeps whatever it
    ''' held from earlier calls.
    ''' </summary>
    Private Sub MoyaHyo100()
        ' Only an exact match on "JAS規格材" selects this first table. Any other value, including an
        ' empty one, falls to the second table below.
        If TarukiKikaku = "JAS規格材" Then
            ' "一般地" ignores SekisetuMokuzai and TokyuMokuzai entirely. Every "多雪区域" case below
            ' needs all three values to match exactly.
            If ChiikiMokuzai = "一般地" Then
                ' For "石綿ｽﾚｰﾄ葺", row 1 is set to empty strings rather than left alone, so sizes
                ' from an earlier roof choice cannot linger in it.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    ' For other roof finishes, row 1 holds sizes in square brackets. The brackets
                    ' are part of the stored string, so consumers receive "[90X90]" and not
                    ' "90X90".
                    MoyaHyo(1, 0) = "[90X90]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X135]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X135"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X135"
                    MoyaHyo(1, 0) = "[105X135]"
                    MoyaHyo(1, 1) = "[105X135]"
                End If
            End If
        Else
            ' The second table has the same case structure as the first, but several snow-area
            ' sizes differ, so the two tables must be edited separately.
            If ChiikiMokuzai = "一般地" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "90X90"
                    MoyaHyo(0, 1) = "90X90"
                    MoyaHyo(1, 0) = "[90X90]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = "[105X105]"
                    MoyaHyo(1, 1) = "[105X105]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X105"
                    MoyaHyo(0, 1) = "105X105"
                    ' Here row 1 uses "[105X120]" in both columns while row 0 stays at "105X105",
                    ' so row 1 is not always a bracketed copy of row 0.
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X120]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X120"
                    MoyaHyo(0, 1) = "105X120"
                    ' In this case column 0 of row 1 is larger than column 1 ("[105X135]" vs
                    ' "[105X120]"), so the column order matters to readers of MoyaHyo.
                    MoyaHyo(1, 0) = "[105X135]"
                    MoyaHyo(1, 1) = "[105X120]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' Row 0 here is uneven, with "105X135" before "105X120", and the slate case
                    ' keeps this same row 0.
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X120"
                    MoyaHyo(1, 0) = "[105X135]"
                    MoyaHyo(1, 1) = "[105X135]"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X135"
                    MoyaHyo(1, 0) = ""
                    MoyaHyo(1, 1) = ""
                Else
                    MoyaHyo(0, 0) = "105X135"
                    MoyaHyo(0, 1) = "105X135"
                    ' The largest size in either table, "[105X150]", appears only in this cell:
                    ' second table, "2.0m", "等級２", non-slate finish.
                    MoyaHyo(1, 0) = "[105X150]"
                    MoyaHyo(1, 1) = "[105X135]"
                End If
            End If
        End If
    End Sub

End Class
