' Resets the building weight input page of the maincad form to its starting values. The single Sub
' fills three parallel sets of controls, suffixed 1, 2 and 3, from the same entries of the
' ChitairyokuKankyo array and the KankyoSettei string array, so every set starts out identical. It
' then fills the mat and strip foundation fields and the solar panel settings, and stores two
' panel values in module-level variables. Input fields get defaults, area, length and computed
' weight fields get 0, and the bearing capacity result fields are emptied. Both arrays must
' already hold their values when this runs, because every default is read straight from them.
Option Explicit On
Option Strict Off

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System

Partial Module Module1

    ''' <summary>
    ''' Can be called again at any time to wipe the page back to defaults. Every control it touches
    ''' is overwritten, so nothing the user typed on this page survives the call.
    ''' </summary>
    Public Sub 建物重量デフォルト値()

        ' Selects the first option of each radio group for set 1; the eave group is numbered from
        ' 10, so 10 is its first. Setting Checked to True on a WinForms radio button clears the
        ' other buttons in the same container, and CheckedChanged runs only when the value
        ' actually changes.
        maincad.Radio屋根仕上11.Checked = True
        maincad.Radio屋根勾配11.Checked = True
        maincad.Radio軒の出10.Checked = True
        maincad.Radio外壁仕上11.Checked = True
        maincad.Radio内壁仕上11.Checked = True
        maincad.Radio床仕上11.Checked = True

        maincad.Radio屋根仕上21.Checked = True
        maincad.Radio屋根勾配21.Checked = True
        maincad.Radio軒の出20.Checked = True
        maincad.Radio外壁仕上21.Checked = True
        maincad.Radio内壁仕上21.Checked = True
        maincad.Radio床仕上21.Checked = True

        maincad.Radio屋根仕上31.Checked = True
        maincad.Radio屋根勾配31.Checked = True
        maincad.Radio軒の出30.Checked = True
        maincad.Radio外壁仕上31.Checked = True
        maincad.Radio内壁仕上31.Checked = True
        maincad.Radio床仕上31.Checked = True

        ' All six opening-area check boxes, external and internal for each set, start checked.
        maincad.Check外壁開口面積率1.Checked = True
        maincad.Check内壁開口面積率1.Checked = True
        maincad.Check外壁開口面積率2.Checked = True
        maincad.Check内壁開口面積率2.Checked = True
        maincad.Check外壁開口面積率3.Checked = True
        maincad.Check内壁開口面積率3.Checked = True


        '屋根仕上重量S
        maincad.Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(10), "0.00")
        ' These lines and the one above copy entries 10 to 12 with two decimals. For example, a
        ' stored 1.2 shows as "1.20". The same three entries feed sets 2 and 3 below.
        maincad.Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(12), "0.00")
        ' The pitch and eave coefficients are fixed strings here and are not read from either
        ' array, so changing their defaults means editing all three sets.
        maincad.Text屋根勾配係数1.Text = "1.05"
        maincad.Text軒の出係数1.Text = "1.00"
        ' Unit weight, area and the two weight results start at 0 rather than empty, so a later
        ' read with Val gives 0 instead of failing on an empty box.
        maincad.Text屋根単位重量1.Text = 0
        maincad.Text屋根面積1.Text = 0
        maincad.Text屋根重量1.Text = 0
        maincad.Text屋根採用重量1.Text = 0

        '小屋裏重量
        maincad.Text小屋裏荷重1.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載1.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積1.Text = 0
        maincad.Text小屋裏重量1.Text = 0

        '外壁仕上重量S
        maincad.Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長1.Text = 0
        ' The opening ratios are fixed as well: 0.40 for external walls and 0.60 for internal
        ' walls, repeated in every set.
        maincad.Text外壁開口率1.Text = "0.40"
        maincad.Text外壁開口面積1.Text = 0
        maincad.Text外壁面積1.Text = 0
        maincad.Text外壁重量1.Text = 0
        maincad.Text外壁採用重量1.Text = 0

        '内壁仕上重量S
        maincad.Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長1.Text = 0
        maincad.Text内壁開口率1.Text = "0.60"
        maincad.Text内壁開口面積1.Text = 0
        maincad.Text内壁面積1.Text = 0
        maincad.Text内壁重量1.Text = 0
        maincad.Text内壁採用重量1.Text = 0

        '床仕上重量S
        maincad.Text床仕上重量11.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量12.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量13.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積1.Text = 0
        ' The floor live load comes from entry 66, while the finish weights use 60 to 62. Entries
        ' 63 to 65 are not read in this Sub.
        maincad.Text床積載荷重1.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量1.Text = 0
        maincad.Text床採用重量1.Text = 0

        'バル重量S
        maincad.Textバル荷重1.Text = Format(ChitairyokuKankyo(70), "0.00")
        maincad.Textバル積載1.Text = Format(ChitairyokuKankyo(71), "0.00")
        maincad.Textバル面積1.Text = 0
        maincad.Textバル重量1.Text = 0
        maincad.Textバル採用重量1.Text = 0

        '太陽Ｐ重量
        maincad.Text太陽Ｐ荷重1.Text = Format(Val(KankyoSettei(380)), "0.000")
        ' On the line above, Val reads the leading number from a setting string and yields 0 when
        ' there is none. For example, "0.5" becomes 0.5 and is shown as "0.500" with three
        ' decimals, unlike the two used elsewhere.
        maincad.Text太陽Ｐ面積1.Text = 0
        maincad.Text太陽Ｐ重量1.Text = 0

        '屋根仕上重量
        maincad.Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(10), "0.00")
        ' Set 2 repeats set 1 field for field, taking the same array entries and the same fixed
        ' strings.
        maincad.Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(12), "0.00")
        maincad.Text屋根勾配係数2.Text = "1.05"
        maincad.Text軒の出係数2.Text = "1.00"
        maincad.Text屋根単位重量2.Text = 0
        maincad.Text屋根面積2.Text = 0
        maincad.Text屋根重量2.Text = 0
        maincad.Text屋根採用重量2.Text = 0

        '小屋裏重量
        maincad.Text小屋裏荷重2.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載2.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積2.Text = 0
        maincad.Text小屋裏重量2.Text = 0

        '外壁仕上重量
        maincad.Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長2.Text = 0
        maincad.Text外壁開口率2.Text = "0.40"
        maincad.Text外壁開口面積2.Text = 0
        maincad.Text外壁面積2.Text = 0
        maincad.Text外壁重量2.Text = 0
        maincad.Text外壁採用重量2.Text = 0

        '内壁仕上重量
        maincad.Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長2.Text = 0
        maincad.Text内壁開口率2.Text = "0.60"
        maincad.Text内壁開口面積2.Text = 0
        maincad.Text内壁面積2.Text = 0
        maincad.Text内壁重量2.Text = 0
        maincad.Text内壁採用重量2.Text = 0

        '床仕上重量
        maincad.Text床仕上重量21.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量22.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量23.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積2.Text = 0
        maincad.Text床積載荷重2.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量2.Text = 0
        maincad.Text床採用重量2.Text = 0

        'バル重量
        maincad.Textバル荷重2.Text = Format(ChitairyokuKankyo(70), "0.00")
        maincad.Textバル積載2.Text = Format(ChitairyokuKankyo(71), "0.00")
        maincad.Textバル面積2.Text = 0
        maincad.Textバル重量2.Text = 0
        maincad.Textバル採用重量2.Text = 0

        '太陽Ｐ重量
        maincad.Text太陽Ｐ荷重2.Text = Format(Val(KankyoSettei(380)), "0.000")
        maincad.Text太陽Ｐ面積2.Text = 0
        maincad.Text太陽Ｐ重量2.Text = 0

        '屋根仕上重量
        maincad.Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(10), "0.00")
        maincad.Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(11), "0.00")
        maincad.Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(12), "0.00")
        maincad.Text屋根勾配係数3.Text = "1.05"
        maincad.Text軒の出係数3.Text = "1.00"
        maincad.Text屋根単位重量3.Text = 0
        maincad.Text屋根面積3.Text = 0
        maincad.Text屋根重量3.Text = 0
        maincad.Text屋根採用重量3.Text = 0

        '小屋裏重量
        maincad.Text小屋裏荷重3.Text = Format(ChitairyokuKankyo(30), "0.00")
        maincad.Text小屋裏積載3.Text = Format(ChitairyokuKankyo(31), "0.00")
        maincad.Text小屋裏面積3.Text = 0
        maincad.Text小屋裏重量3.Text = 0

        '外壁仕上重量
        maincad.Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(40), "0.00")
        maincad.Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(41), "0.00")
        maincad.Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(42), "0.00")
        maincad.Text外壁長3.Text = 0
        maincad.Text外壁開口率3.Text = "0.40"
        maincad.Text外壁開口面積3.Text = 0
        maincad.Text外壁面積3.Text = 0
        maincad.Text外壁重量3.Text = 0
        maincad.Text外壁採用重量3.Text = 0

        '内壁仕上重量
        maincad.Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(50), "0.00")
        maincad.Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(51), "0.00")
        maincad.Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(52), "0.00")
        maincad.Text内壁長3.Text = 0
        maincad.Text内壁開口率3.Text = "0.60"
        maincad.Text内壁開口面積3.Text = 0
        maincad.Text内壁面積3.Text = 0
        maincad.Text内壁重量3.Text = 0
        maincad.Text内壁採用重量3.Text = 0

        '床仕上重量
        maincad.Text床仕上重量31.Text = Format(ChitairyokuKankyo(60), "0.00")
        maincad.Text床仕上重量32.Text = Format(ChitairyokuKankyo(61), "0.00")
        maincad.Text床仕上重量33.Text = Format(ChitairyokuKankyo(62), "0.00")
        maincad.Text床面積3.Text = 0
        maincad.Text床積載荷重3.Text = Format(ChitairyokuKankyo(66), "0.00")
        maincad.Text床重量3.Text = 0
        maincad.Text床採用重量3.Text = 0

        '太陽Ｐ重量
        maincad.Text太陽Ｐ荷重3.Text = Format(Val(KankyoSettei(380)), "0.000")
        maincad.Text太陽Ｐ面積3.Text = 0
        maincad.Text太陽Ｐ重量3.Text = 0

        '基礎
        maincad.Textベタ基礎外立厚.Text = Format(ChitairyokuKankyo(80), "0.00")
        ' The mat foundation takes its dimensions and concrete weight from entries 80 to 85.
        ' Lengths and weights start at 0.
        maincad.Textベタ基礎外立高.Text = Format(ChitairyokuKankyo(81), "0.00")
        maincad.Textベタ基礎内立厚.Text = Format(ChitairyokuKankyo(82), "0.00")
        maincad.Textベタ基礎内立高.Text = Format(ChitairyokuKankyo(83), "0.00")
        maincad.Textベタ基礎厚.Text = Format(ChitairyokuKankyo(84), "0.00")
        maincad.Textベタ基礎コン重.Text = Format(ChitairyokuKankyo(85), "0.00")
        maincad.Textベタ基礎外立長.Text = 0
        maincad.Textベタ基礎外立重.Text = 0
        maincad.Textベタ基礎内立長.Text = 0
        maincad.Textベタ基礎内立重.Text = 0
        maincad.Textベタ基礎面.Text = 0
        maincad.Textベタ基礎重.Text = 0
        maincad.Textベタ基礎採用重量.Text = 0
        maincad.Textベタ基礎合計重量.Text = 0

        ' The bearing capacity result fields are set to an empty string, not 0. Code that reads
        ' them must therefore handle an empty box as well as a number.
        maincad.Text地耐力重量0.Text = ""
        maincad.Text地耐力重量1.Text = ""
        maincad.Text地耐力重量2.Text = ""
        maincad.Text地耐力重量3.Text = ""
        maincad.Text地耐力床面1.Text = ""
        maincad.Text地耐力床面2.Text = ""
        maincad.Text地耐力床面3.Text = ""
        maincad.Text地耐力平家.Text = ""
        maincad.Text地耐力その他.Text = ""
        maincad.Text地耐力重量計.Text = ""

        ' The strip foundation defaults come from entries 90 to 96, with the same two-decimal
        ' format.
        maincad.Text布基礎立壁厚.Text = Format(ChitairyokuKankyo(90), "0.00")
        maincad.Text布基礎立壁高1.Text = Format(ChitairyokuKankyo(91), "0.00")
        maincad.Text布基礎立壁高2.Text = Format(ChitairyokuKankyo(92), "0.00")
        maincad.Text布基礎ベース巾.Text = Format(ChitairyokuKankyo(93), "0.00")
        maincad.Text布基礎コン重.Text = Format(ChitairyokuKankyo(94), "0.00")
        maincad.Text布基礎土コン重.Text = Format(ChitairyokuKankyo(95), "0.00")
        maincad.Text布基礎単位重.Text = Format(ChitairyokuKankyo(96), "0.00")
        maincad.Text布基礎平家長.Text = 0
        maincad.Text布基礎２階長.Text = 0
        maincad.Text布基礎無し長.Text = 0
        maincad.Text布基礎平家重.Text = 0
        maincad.Text布基礎２階重.Text = 0
        maincad.Text布基礎無し重.Text = 0
        maincad.Text布基礎合計重.Text = 0

        maincad.Text布地耐力平家均.Text = ""
        maincad.Text布地耐力平家重.Text = ""
        maincad.Text布地耐力平家長.Text = ""
        maincad.Text布必要地耐力平家.Text = ""
        maincad.Text布地耐力その他均.Text = ""
        maincad.Text布地耐力その他重.Text = ""
        maincad.Text布地耐力その他長.Text = ""
        maincad.Text布必要地耐力その他.Text = ""

        '地耐力階高データー
        maincad.Text地耐力階高１階.Text = Format(ChitairyokuKankyo(1), "0.000")
        ' Only the first floor height is filled, from entry 1 with three decimals; the second and
        ' third floor heights stay empty.
        maincad.Text地耐力階高２階.Text = ""
        maincad.Text地耐力階高３階.Text = ""

        '積載初期値
        maincad.Text屋根積載1.Text = Format(ChitairyokuKankyo(22), "0.00")
        ' All three roof load fields use the same entry 22.
        maincad.Text屋根積載2.Text = Format(ChitairyokuKankyo(22), "0.00")
        maincad.Text屋根積載3.Text = Format(ChitairyokuKankyo(22), "0.00")

        '布基礎概算出
        maincad.Check布基礎概算.Checked = True
        ' The line above sets the box to True before this line sets it to False. The value
        ' therefore changes at least once whatever its earlier state, so CheckedChanged fires at
        ' least once, and the box always ends unchecked.
        maincad.Check布基礎概算.Checked = False

        maincad.Text太陽Ｐ重量.Text = Format(Val(KankyoSettei(380)), "0.000")
        maincad.Text屋根重量軽.Text = Format(Val(KankyoSettei(381)), "0.000")
        maincad.Text外壁重量軽.Text = Format(Val(KankyoSettei(382)), "0.000")
        ' Unlike its neighbours, this value is assigned without Format. Val returns a Double, so
        ' it shows in its plain string form, for example "0.5" rather than "0.500".
        maincad.Text面積採用軽.Text = Val(KankyoSettei(384))
        maincad.Text屋根重量重.Text = Format(Val(KankyoSettei(385)), "0.000")
        maincad.Text外壁重量重.Text = Format(Val(KankyoSettei(386)), "0.000")
        maincad.Text面積採用重.Text = Val(KankyoSettei(388))

        '太陽P
        TaiyoPanelRitu1 = Val(KankyoSettei(384))
        TaiyoPanelRitu2 = Val(KankyoSettei(388))

        ' The three roof weight labels are reset to "0" through the same implicit
        ' integer-to-string conversion.
        maincad.Label屋根重量1.Text = 0
        maincad.Label屋根重量2.Text = 0
        maincad.Label屋根重量3.Text = 0

    End Sub



End Module
