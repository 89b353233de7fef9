''' <summary>
''' Module-level Public variables give every form of the program one shared store of settings, input
''' data and lookup tables; the print form, for example, reads DATEinsatuCHK, DATEinsatu,
''' YukoKigenChk2 and Komoku(0) and writes InsatuFont. The arrays declared without As have Object
''' elements. Their bounds are upper indices, so HaikinHyo(8, 7) holds 9 by 8 elements. None is
''' initialised here except abeKbPw, so callers must fill them before use.
''' </summary>
Module Module1
    Public RG1REED, RG2REED, RG3REED As String
    Public KankyoSettei(100) As String
    Public KihonFolder, FileName As String
    Public Pinsatu, InsatuFont As String
    Public DATEinsatuCHK, DATEinsatu As Integer
    '基本データ１
    Public Komoku(15)
    Public KihonSunpo, ChiikiMokuzai, SekisetuMokuzai, TokyuMokuzai, YaneSiage As Object
    Public Hokyokin(3), HaikinHyo(8, 7), SurabuHyo(8, 2)
    '部材リスト
    Public Chiiki, Sekisetu, TatemonoJuryo1, TatemonoJuryo2, Tokyu, Kaisu, Neire As Object
    Public KisoHeight, KisoKankaku, Chitairyoku, KisoGata, NunokisoHaba As Object

    Public NetaHyo1(4, 5), NetaKikaku As Object
    Public NetaHyo2(4, 5)
    Public TarukiHyo(4, 5), TarukiKikaku As Object
    Public KobariHyo1(3, 8), KobariHyo2(3, 8), KobariKikaku As Object
    Public OhbariHyo1(3, 8), OhbariHyo2(3, 8), OhbariKikaku As Object
    Public MoyaHyo(1, 1), MoyaKikaku As Object
    Public KoyahariHyo1(3, 3), KoyahariHyo2(3, 3), KoyahariKikaku As Object
    Public NokigetaHyo1(3, 5), NokigetaHyo2(3, 5), NokigetaKikaku As Object
    Public DosasiHyo11(3, 2), DosasiHyo12(3, 2), DosasiHyo21(3, 5), DosasiHyo22(3, 5), DosasiHyo31(3, 5), DosasiHyo32(3, 5), DosasiKikaku As Object
    Public DosasiHyo41(3, 11), DosasiHyo42(3, 11) As Object

    Public VERSION As String
    Public YukoKigenChk2 As Boolean
    Public PASSWORD1 As String
    Public SekeiFormChk As Boolean
    Public InsatuFormChk As Boolean
    Public DATADRIVE As String
    Public abeKbPw As String = "YOUR_PASSWORD_HERE"

End Module
