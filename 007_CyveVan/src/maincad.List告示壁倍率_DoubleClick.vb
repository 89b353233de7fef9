' Fills the form's wall-specification fields from the selected certified wall-multiplier entry,
' which is held as one delimited string in KokujiKabeBai. A double-click on the list splits that
' string into three parts: a material label for Text壁仕要素１, a second specification text for
' Text壁仕要素２, and the number after the first semicolon for Text壁仕倍率１. Check枠組壁工法 chooses the
' parsing. When it is checked, the string is cut after "50cm" and the matched material gets a
' standard code appended. Otherwise the string is cut at the first "号" and the material plus
' notice clause is rewritten into a fixed label. KokujiKabeBai must be set before the
' double-click, or nothing changes.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '国土交通大臣の認定をうけた壁倍率
    Dim KokujiKabeBai As String

    ''' <summary>
    ''' Derives all three outputs from KokujiKabeBai alone, so the selected list item matters only
    ''' through whatever code stored that string. Outputs are written in order: element 1, element
    ''' 2, multiplier. If element 1 has no matching material or clause, it keeps its previous text
    ''' while the other two are still overwritten.
    ''' </summary>
    Private Sub List告示壁倍率_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List告示壁倍率.DoubleClick
        ' p is reused as a scratch slice for each of the three extractions in turn, so each step
        ' re-derives it from KokujiKabeBai rather than from the previous value.
        Dim p As String = ""
        Dim p1 As String = ""
        Dim p2 As String = ""

        ' In Visual Basic, Nothing compares equal to "", so a field that was never assigned also
        ' leaves here with no field touched.
        If KokujiKabeBai = "" Then
            Exit Sub
        End If

        ' The framing-method branch expects the entry to contain "間隔" before "50cm", then a
        ' semicolon, then the multiplier.
        If Check枠組壁工法.Checked Then
            '認定の仕様要素１と仕様要素２合併処理
            p = Strings.Left(KokujiKabeBai, InStr(KokujiKabeBai, "50cm") + 3)
            ' p1 is everything before "間隔". If "間隔" is absent from p, InStr returns 0 and
            ' Strings.Left gets a length of -1, which raises an ArgumentException, so that marker
            ' is a precondition of this branch.
            p1 = Strings.Left(p, InStr(p, "間隔") - 1)

            ' p2 keeps "間隔" through "50cm" and gains a "縦枠" prefix. For example, "A間隔B50cm C;2.5"
            ' gives p = "A間隔B50cm", p1 = "A" and p2 = "縦枠間隔B50cm".
            p2 = Mid(p, InStr(p, "間隔"))
            p2 = "縦枠" + p2

            ' Matching is by substring on p (p1 included), and the first hit wins. Longer names
            ' must be tested before names they contain: 構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ before ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ, and
            ' the A種, B種 and 強化 boards before plain 石膏ﾎﾞｰﾄﾞ. Moving a plain name higher would
            ' stamp the wrong code on the longer ones.
            If InStr(p, "構造用合板") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JAS H15第233号"
            ElseIf InStr(p, "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5908-2015"
            ElseIf InStr(p, "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5908-1994"
            ElseIf InStr(p, "構造用MDF") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5905-2014"
            ElseIf InStr(p, "構造用ﾊﾟﾈﾙ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JAS S62第360号"
            ElseIf InStr(p, "ﾊｰﾄﾞﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5905-1994"
            ElseIf InStr(p, "硬質木片ｾﾒﾝﾄ板") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5417-1985"
            ElseIf InStr(p, "ﾌﾚｷｼﾌﾞﾙ板") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5430-2001"
            ElseIf InStr(p, "ﾊﾟﾙﾌﾟｾﾒﾝﾄ板") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5414-1993"
            ElseIf InStr(p, "構造用石膏ﾎﾞｰﾄﾞA種") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A6901-2005"
            ElseIf InStr(p, "構造用石膏ﾎﾞｰﾄﾞB種") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A6901-2005"
            ElseIf InStr(p, "強化石膏ﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A6901-2005"
            ElseIf InStr(p, "石膏ﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A6901-2005"
            ElseIf InStr(p, "ﾗｽｼｰﾄ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5524-1977"
            ElseIf InStr(p, "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ") > 0 Then
                Me.Text壁仕要素１.Text = p1 + p2 + " JIS A5905-1994"
            End If
            ' Element 2 is the text after "50cm" (four characters, hence +4), up to the next
            ' semicolon. With the example above this is " C", trimmed to "C".
            p = Mid(KokujiKabeBai, InStr(KokujiKabeBai, "50cm") + 4)
            ' A missing semicolon after "50cm" gives InStr 0 and a Left length of -1, which
            ' throws, so the semicolon is required here too.
            p = Trim(Strings.Left(p, InStr(p, ";") - 1))
            ' The framing branch always prefixes element 2 with the notice number; the other
            ' branch writes it bare.
            Me.Text壁仕要素２.Text = "国交告第1541号 " & p
            ' The multiplier is taken after the first semicolon of the whole string, not the one
            ' after "50cm". The two coincide only when no semicolon precedes "50cm".
            p = Mid(KokujiKabeBai, InStr(KokujiKabeBai, ";") + 1)
            ' Val reads the leading number and stops at the first character it cannot parse, so
            ' "2.5 x" becomes "2.50". Text with no leading number yields 0 and shows "0.00".
            Me.Text壁仕倍率１.Text = Format(Val(p), "0.00")
            Exit Sub
        Else
            '認定の仕様要素１と仕様要素２合併処理
            p = Strings.Left(KokujiKabeBai, InStr(KokujiKabeBai, "号"))
            ' p ends at the first "号", so the clause tag "告示第1第N号" must carry the first "号" in the
            ' entry. Without any "号", Left gets length 0, p is empty, and no material matches. As
            ' in the other branch, longer names are tested before names they contain
            ' (構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ before ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm, and 構造用ﾊﾟﾈﾙ≧9mm before 構造用ﾊﾟﾈﾙ).
            If InStr(p, "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ JIS A5908-2015 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ JIS A5908-2015 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ JIS A5908-2015 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ JIS A5908-2015 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用MDF") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用MDF JIS A5905-2014 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用MDF JIS A5905-2014 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用MDF JIS A5905-2014 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用MDF JIS A5905-2014 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用合板特類≧9mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧9mm JAS H15第233号 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧9mm JAS H15第233号 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧9mm JAS H15第233号 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧9mm JAS H15第233号 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用合板≧7.5mm") > 0 Then
                ' Each material accepts only the clause numbers listed under it. Here 7.5mm
                ' plywood takes clauses 1, 2 and 5 but not 3, so an entry with an unlisted clause
                ' leaves element 1 unchanged.
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板≧7.5mm JAS H15第233号 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板≧7.5mm JAS H15第233号 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板≧7.5mm JAS H15第233号 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用合板特類≧7.5mm") > 0 Then
                ' The 特類≧7.5mm grade is tested separately from 構造用合板≧7.5mm because "特類" sits
                ' between the words, so neither name contains the other. It accepts clauses 3 and
                ' 4 only.
                If InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧7.5mm JAS H15第233号 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧7.5mm JAS H15第233号 建告第1100号第1第4号"
                End If
            ElseIf InStr(p, "構造用合板特類≧5mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧5mm JAS H15第233号 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧5mm JAS H15第233号 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用合板特類≧5mm JAS H15第233号 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用ﾊﾟﾈﾙ≧9mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ≧9mm JAS S62第360号 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ≧9mm JAS S62第360号 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ≧9mm JAS S62第360号 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ≧9mm JAS S62第360号 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用ﾊﾟﾈﾙ") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ JAS S62第360号 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ JAS S62第360号 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ JAS S62第360号 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ JAS S62第360号 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用ﾊﾟﾈﾙ JAS S62第360号 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm JIS A5908-1994 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm JIS A5908-1994 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm JIS A5908-1994 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm JIS A5908-1994 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ≧12mm JIS A5908-1994 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "ﾊｰﾄﾞﾎﾞｰﾄﾞ≧5mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊｰﾄﾞﾎﾞｰﾄﾞ≧5mm JIS A5907-1977 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊｰﾄﾞﾎﾞｰﾄﾞ≧5mm JIS A5907-1977 建告第1100号第1第2号"
                End If
            ElseIf InStr(p, "硬質木片ｾﾒﾝﾄ板≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "硬質木片ｾﾒﾝﾄ板≧12mm JIS A5417-1985 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "硬質木片ｾﾒﾝﾄ板≧12mm JIS A5417-1985 建告第1100号第1第2号"
                End If
            ElseIf InStr(p, "炭酸ﾏｸﾞﾈｼｳﾑ板≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "炭酸ﾏｸﾞﾈｼｳﾑ板≧12mm JIS A6701-1983 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "炭酸ﾏｸﾞﾈｼｳﾑ板≧12mm JIS A6701-1983 建告第1100号第1第2号"
                End If
            ElseIf InStr(p, "ﾊﾟﾙﾌﾟｾﾒﾝﾄ板≧8mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟﾙﾌﾟｾﾒﾝﾄ板≧8mm JIS A5414-1988 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾊﾟﾙﾌﾟｾﾒﾝﾄ板≧8mm JIS A5414-1988 建告第1100号第1第2号"
                End If
            ElseIf InStr(p, "構造用石膏ﾎﾞｰﾄﾞA種≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞA種≧12mm JIS A6901-2005 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞA種≧12mm JIS A6901-2005 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞA種≧12mm JIS A6901-2005 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞA種≧12mm JIS A6901-2005 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞA種≧12mm JIS A6901-2005 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "構造用石膏ﾎﾞｰﾄﾞB種≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞB種≧12mm JIS A6901-2005 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞB種≧12mm JIS A6901-2005 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞB種≧12mm JIS A6901-2005 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞB種≧12mm JIS A6901-2005 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "構造用石膏ﾎﾞｰﾄﾞB種≧12mm JIS A6901-2005 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "強化石膏ﾎﾞｰﾄﾞ≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "強化石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "強化石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "強化石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "強化石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "強化石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "石膏ﾎﾞｰﾄﾞ≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第2号"
                ElseIf InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第4号"
                ElseIf InStr(p, "告示第1第5号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧12mm JIS A6901-2005 建告第1100号第1第5号"
                End If
            ElseIf InStr(p, "石膏ﾎﾞｰﾄﾞ≧9mm") > 0 Then
                ' The 9mm board is tested after the 12mm boards and is labelled with a different
                ' standard code, accepting clauses 3 and 4 only.
                If InStr(p, "告示第1第3号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧9mm JIS A6906-1983 建告第1100号第1第3号"
                ElseIf InStr(p, "告示第1第4号") > 0 Then
                    Me.Text壁仕要素１.Text = "石膏ﾎﾞｰﾄﾞ≧9mm JIS A6906-1983 建告第1100号第1第4号"
                End If

            ElseIf InStr(p, "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ≧12mm") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ≧12mm JIS A5905-1979 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ≧12mm JIS A5905-1979 建告第1100号第1第2号"
                End If
            ElseIf InStr(p, "ﾗｽｼｰﾄ") > 0 Then
                If InStr(p, "告示第1第1号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾗｽｼｰﾄ JIS A5524-1977 建告第1100号第1第1号"
                ElseIf InStr(p, "告示第1第2号") > 0 Then
                    Me.Text壁仕要素１.Text = "ﾗｽｼｰﾄ JIS A5524-1977 建告第1100号第1第2号"
                End If
            End If

            ' Element 2 is whatever follows the first "号" up to the next semicolon. If there is no
            ' "号", InStr gives 0, Mid starts at 1, and the whole entry is used.
            p = Mid(KokujiKabeBai, InStr(KokujiKabeBai, "号") + 1)
            ' This needs a semicolon after the first "号". Otherwise Left receives -1 and throws,
            ' as in the framing branch.
            p = Trim(Strings.Left(p, InStr(p, ";") - 1))
            ' Unlike the framing branch, no notice-number prefix is added, because the clause
            ' reference already sits in element 1.
            Me.Text壁仕要素２.Text = p

            ' Same multiplier rule as the framing branch: the first semicolon in the whole entry,
            ' then Val and two decimals, so "3;x" would give "0.00" only if no digits lead.
            p = Mid(KokujiKabeBai, InStr(KokujiKabeBai, ";") + 1)
            ' Format with "0.00" rounds to two places, so a value such as 1.875 is shown as
            ' "1.88".
            Me.Text壁仕倍率１.Text = Format(Val(p), "0.00")
        End If
    End Sub
End Class
