''' <summary>
''' Holds the state shared by the main form and its dialogs: settings, the current file location,
''' the header items, and the room and window tables with their counts, area totals and direction
''' shares.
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
    ''' <summary>
    ''' Holds the folder of the last loaded file, with no trailing backslash. When it is empty, the
    ''' file dialogs open in the base folder or My Documents.
    ''' </summary>
    Public DATADRIVE As String
    Public FileName As String

    ''' <summary>
    ''' Settings are read by fixed index: 0 and 1 hold the window position, 10 the data folder and
    ''' 20 the output folder.
    ''' </summary>
    Public KankyoSettei(100) As String
    Public Komoku(15)

    '居室 (行 1～99: 居室名, 寸法１, 寸法２, 面積, 階)
    Public Yuka(99, 4)
    Public YukaCount As Integer
    Public YukaIndex As Integer
    Public Yuka1Count As Integer
    Public Yuka2Count As Integer
    Public YukaMenseki As Double

    '窓 (行 1～99: 方向, 横, 縦, 箇所数, 居室名)
    Public Mado(99, 4)
    Public MadoCount As Integer
    Public MadoIndex As Integer
    Public HigasiMadoCount As Integer
    Public MinamiMadoCount As Integer
    Public NisiMadoCount As Integer
    Public KitaMadoCount As Integer
    Public MaueMadoCount As Integer

    Public MaxMadoMenseki As Double
    Public HigasiMadoMenseki As Double
    Public MinamiMadoMenseki As Double
    Public NisiMadoMenseki As Double
    Public KitaMadoMenseki As Double
    Public MaueMadoMenseki As Double

    '方向別の割合 (％)
    Public HigasiMado As Integer
    Public MinamiMado As Integer
    Public NisiMado As Integer
    Public KitaMado As Integer
    Public MaueMado As Integer

End Module
