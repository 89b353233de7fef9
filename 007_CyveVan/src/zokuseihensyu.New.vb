' Declares the form's working fields and handles its construction and teardown, where Dispose
' releases designer components before the base form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB bounds are upper indexes, so this holds five elements, indexes 0 through 4.
    ''' </summary>
    Dim Work(4) As Object

    Dim WWork(4)

    Dim aaa(100) As String

    Dim X_Zahyo(7) As Object

    Dim Y_Zahyo(7) As Object

    Dim X_L(1) As Object

    Dim Y_L(1) As Object

    Dim KaitenKeisan(1, 7) As Object

    Dim m_bFlag As Boolean = False

    Dim DfZahyoIchi(2) As Object

    Dim SentakuKabeNo As Object = 0 '選択した壁の番号


    Dim SentakuYukaZahyo(4)


    Dim HiutiBangoINSub As Integer = 0
    Dim HiutiBangoOutSub As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
