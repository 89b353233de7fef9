' Declares printing-related counts, positions, sizes, offsets and working strings, and its
' constructor only runs InitializeComponent.
Partial Public Class insatu
    Private PrintMaisu As Integer


    Private INSATUNO As Integer

    Private INSATUKURUKAESI As Integer

    ''' <summary>
    ''' With no As clause and no initializer, PLeft and PTop are typed Object and start as Nothing.
    ''' </summary>
    Private PLeft
    Private PTop

    Private PrWidth As Integer
    Private PrHeight As Integer
    Private PrOffsetX As Integer
    Private PrOffsetY As Integer

    ''' <summary>
    ''' Also typed Object for lack of an As clause.
    ''' </summary>
    Private DATEprint


    ''' <summary>
    ''' Starting as empty strings means these are never Nothing before their first assignment.
    ''' </summary>
    Private W As String = ""
    Private W1 As String = ""
    Private W2 As String = ""


    Private InjiLeft As Single
    Private InjiTop As Single
    Private InjiWW1 As Single
    Private InjiWW2 As Single
    Private InjiWW3 As Single
    Private InjiWW4 As Single
    Private InjiWW5 As Single

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
