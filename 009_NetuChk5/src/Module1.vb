''' <summary>
''' Holds the state shared by the whole program. The main form fills the base folder, version and
''' settings array at start and writes the window position and DATADRIVE back to the settings on a
''' confirmed close. The two form flags tell the main form which child windows to close or bring to
''' the front. The region, grade, wall, airtightness and insulation codes are reset by FileSinki and
''' saved in slots 21 to 32.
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

    Public KankyoSettei(100) As String
    Public Komoku(15)

    '地域区分 1～6、等級 2～4、気密住宅、壁造、断熱工法
    Public Chiiki As Integer
    Public Tokyu As Integer
    Public Kimitu As Integer
    Public KabeSyurui As Integer
    Public DannetuKoho As Integer
    '部位ごとの断熱材の区分（DannetuTの列）
    Public Yane As Integer
    Public Tenjo As Integer
    Public Kabe As Integer
    Public YukaGaiki As Integer
    Public YukaSonota As Integer
    Public DomaGaiki As Integer
    Public DomaSonota As Integer
    '断熱材の厚さ表（TokyuKubun2/3/4で作成、印刷で使用）
    Public DannetuT(6, 6) As String
    Public strWork As String

End Module
