' Holds the state of a Windows Forms form as many private fields, including counters, flags,
' coordinate arrays, large work tables and drawing objects, which the class's other methods share.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' designer's component container before the base form cleans up. Fields declared without an As
' clause are typed Object.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Dim HojoHensyu As Integer = 0

    ''' <summary>
    ''' Without an As clause these fields are Object, so each holds a boxed Integer 0 and is late
    ''' bound when used.
    ''' </summary>
    Private VWxx1 = 0
    Private VWxx2 = 0
    Private VWxx3 = 0
    Private VWxx4 = 0
    Private VWyy1 = 0
    Private VWyy2 = 0
    Private VWyy3 = 0
    Private VWyy4 = 0

    Dim JuhukuYukaSeiri As Integer = 0
    Dim JuhukuKobetuNo As Integer = 0
    ''' <summary>
    ''' The bound is the upper index, so each of these arrays has 8 elements (0 to 7), and every
    ''' element starts as Nothing.
    ''' </summary>
    Dim X_Zahyo(7)
    Dim Y_Zahyo(7)
    Dim 重床面積chk(3)
    Dim 重ＢＡＬ面積chk(3)
    Dim 重小屋裏面積chk(3)
    Dim 重太陽Ｐ面積chk(3)
    Dim PrSyuturyokuChk As Boolean = False
    Dim StatusLabelSet1 As String = ""
    Dim StatusLabelSet2 As String = ""
    Dim StatusLabelSet3 As String = ""
    ''' <summary>
    ''' This is 2001 rows by 30 columns, so 60030 Object slots are allocated when the form is
    ''' constructed.
    ''' </summary>
    Dim WorkData(2000, 29)
    Dim JusokuUXcount(3) As Integer
    Dim JusokuDXcount(3) As Integer
    Dim JusokuLYcount(3) As Integer
    Dim JusokuRYcount(3) As Integer
    Dim TatemonoHanteiHouhouX(9)
    Dim TatemonoHanteiHouhouY(9)

    Dim YukaZahyo(3, 1)
    ''' <summary>
    ''' Rows run 0 to 4000, with two columns per row (indexes 0 and 1).
    ''' </summary>
    Dim KotenData(4000, 1)
    Dim ItijiData(1000, 15)
    Dim GoseiData(100, 15)
    Dim WWWork(6)
    Dim SankakuX(4)
    Dim SankakuY(4)
    Dim IsDragging As Boolean = False
    Dim GamenHyojiChk As Boolean = True
    Dim JusokuKotenX(1) As Double
    Dim JusokuKotenY(1) As Double
    Dim aaaX(30) As Single
    Dim aaaY(30) As Single
    ''' <summary>
    ''' Point is a structure, so every element starts at (0,0) rather than Nothing.
    ''' </summary>
    Dim ptTakaku(20) As System.Drawing.Point
    Dim ptAAA(100) As System.Drawing.Point
    Dim KabeNumber As Integer = 0
    Dim JLNumber As Integer = 0
    Dim JPNumber As Integer = 0

    ''' <summary>
    ''' The Process instance exists as soon as the form does, and WithEvents lets Handles clauses
    ''' attach to its events.
    ''' </summary>
    Dim WithEvents objProcess As New Process()
    ''' <summary>
    ''' The temp path is read once, when the form instance is created.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath
    Dim TakakuNyurokuChk As Boolean = False
    Dim GentenHyoChk As Boolean = False
    Dim IdoHyojiChk As Boolean = False
    Dim mouseDownPoint As Point = Point.Empty
    Dim GenHasiraKabeHyoji As Boolean = True
    Dim GenHasiraKabeNo As Integer = 1
    Dim SumiKMM As Integer = 0
    Dim TorisinHenNasiChk As Boolean = False


    Dim m_bFlag As Boolean = False
    Dim ZZ(2) As String

    Dim YusenkenChk As Boolean = False
    Dim SelectKabeSiyo1 As Integer = 0
    Dim SelectKabeSiyo2 As Integer = 0
    Dim SelectKabeSiyo3 As Integer = 0
    Dim SelectKabeSiyo4 As Integer = 0
    Dim SelectKabeSiyo5 As Integer = 0
    Dim SelectKabeSiyo6 As Integer = 0
    Dim SelectKabeSiyo7 As Integer = 0
    Dim SelectKabeSiyo8 As Integer = 0
    Dim SelectKabeSiyo9 As Integer = 0
    Dim JuhukukabeMaisu1 As Integer = 0
    Dim JuhukukabeMaisu2 As Integer = 0
    Dim JuhukukabeMaisu3 As Integer = 0
    Dim JuhukuJunkabeMaisu1 As Integer = 0
    Dim JuhukuJunkabeMaisu2 As Integer = 0
    Dim JuhukuJunkabeMaisu3 As Integer = 0

    Dim YukakukakuHyojiChk As Integer = 0
    Dim YukaGoseiHyojiChk As Integer = 0
    Dim KakudaiKaisu As Integer = 0
    Dim KabeSenyoChk As Boolean = False
    Dim TatemonoJ(20)
    Dim TatemonoJChk As Boolean = False
    Dim MMKai As Integer = 0
    Dim MMSyuturyokuChk As Boolean = False

    Dim HyojiNasiChk As Boolean = False
    Dim ItijiHyoji As Integer
    ''' <summary>
    ''' One Dim with a single As clause gives all three variables the Point type.
    ''' </summary>
    Dim ptTotyu, ptHukusya1, ptHukusya2 As Point
    Dim wid, hgt As Integer
    Dim gSH, gSubS As Graphics
    Dim DfJiku As Integer
    Dim XWX As Double
    Dim SujikaiHoko As Integer
    ''' <summary>
    ''' All five names share the Boolean type and start as False.
    ''' </summary>
    Dim TanTenChk, KabeJuhukuChk, GamenSaihyojiChk, ReHukusyaChk, PrnSentaku As Boolean
    Dim TaPointChk As Integer
    Dim NyuryokuJoutai4 As String

    ''' <summary>
    ''' Field initializers run before this body, so objProcess and TempPath already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose runs even if disposing the
        ' components throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
