' Holds public fields that any code in the program can read or write, such as print font and
' flags, folder and drive paths, and settings arrays, so values persist across forms.
Imports System.Runtime.InteropServices.Marshal

Module Module1

    Public abeKbPw As String = "NzI3NDM1"
    Public RG1REED As String
    Public RG2REED As String
    Public RG3REED As String
    Public KihonFolder As String
    Public VERSION As String
    Public YukoKigenChk2 As Boolean
    Public PASSWORD1 As String
    Public SekeiFormChk As Boolean
    Public InsatuFormChk As Boolean
    Public Pinsatu As String
    Public InsatuFont As String
    Public DATEinsatuCHK, DATEinsatu As Integer
    ''' <summary>
    ''' New String(100) gives indices 0 to 100, so the array has 101 slots; Komoku below likewise
    ''' has 16.
    ''' </summary>
    Public KankyoSettei() As String = New String(100) {}
    Public DATADRIVE As String
    Public FileName As String
    Public Komoku() As Object = New Object(15) {}
    Public RekkaTokyu As Object

End Module
