Module Module1

    Public RG1REED As String
    Public RG2REED As String
    Public RG3REED As String

    Public KihonFolder As String
    Public VERSION As String
    Public YukoKigenChk2 As Boolean
    Public abeKbPw As String = "NzI3NDM1"
    Public PASSWORD1 As String
    Public SekeiFormChk As Boolean
    Public InsatuFormChk As Boolean
    Public Pinsatu As String
    Public InsatuFont As String
    Public DATEinsatuCHK As Integer
    Public DATEinsatu As Integer
    Public DATADRIVE As String
    Public FileName As String

    Public KankyoSettei(100) As String
    Public Komoku(15)

    '特定木質建材の等級（0 パーティクル 1 ＭＤＦ 2 合板 3 構造用パネル 4 フローリング 5 集成材 6 単板）2/3/4 = 等級２/３/４
    Public Gohan(6) As Integer

    '住宅全体の換気
    Public KimituJutaku As Integer              '0 気密住宅以外 1 気密住宅
    Public KimituJutakuGaiKanki As Integer      '0 自然 1 その他
    Public KimituJutakuKanki As Integer         '0 自然 1 機械 2 その他
    Public KimituJutakuKankiTiiki As Integer    '0 Ⅰ・Ⅱ 1 Ⅲ〜Ⅵ
    Public KimituJutakuKankiSukima1 As Integer  '0 ２を超え５以下 1 ２以下
    Public KimituJutakuKankiSukima2 As Integer  '0 ２を超え５以下 1 ２以下
    Public KikaiKankiHosiki As Integer          '0 給気機 1 排気機 2 ダクト
    Public YukaMenseki As Double                '㎡
    Public TenjoTakasa As Double                'm
    Public TaniYukoKaiko As Double              'cm2/㎡
    Public YukoKaiko As Double                  'cm2
    Public TaniHituyoKanki As Double            '回/時
    Public HituyoKankiRyo As Double             'm3/時

End Module
