''' <summary>
''' Program-wide fields shared by the forms: data folder, version, open-form flags, print settings,
''' the KankyoSettei and Komoku arrays used by fixed index, and five Object grades that the print
''' dialog lists as table rows.
''' </summary>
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
    Public HigasiTokyu, MinamiTokyu, NisiTokyu, KitaTokyu, ZentaiTokyu As Object

    Public KankyoSettei(100) As String
    Public Komoku(15)

End Module
