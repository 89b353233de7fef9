' Holds the state of the Windows Forms class insatu. The constructor builds the designer-defined
' contents and Dispose releases them. Many form-level fields hold counters, flags, coordinates and
' arrays that keep their values for as long as the form instance lives. Fields without an As
' clause are typed Object.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB runs field initializers before this body, so TempPath, W and the True flags are already
    ''' set when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' When disposing is False (finalizer path), managed objects are left alone; the
            ' Nothing check covers a form with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Dim PPP As Integer = 0
    Dim InjiBasho As Integer = 0
    Dim MokujiPageNo As Integer = 0
    Dim MokujiPageNo2 As Integer = 0
    ''' <summary>
    ''' Path.GetTempPath is read once when the instance is created, and its result ends with a
    ''' directory separator.
    ''' </summary>
    Dim TempPath As String = IO.Path.GetTempPath

    Dim fileNO As Integer
    Dim JikuHyojiP As Integer 'Ｘ方向Ｙ方向表示
    Dim IsPrint As Boolean = False
    Dim HDprint As Integer 'ボタンプレビュー　床　ＨＤ
    ''' <summary>
    ''' With no As clause, P2T is Object, and values stored in it are boxed; the same holds for
    ''' PrinBusu, Pbairitu, InjiTyosei and the other untyped fields.
    ''' </summary>
    Dim P2T
    Dim INSATUNO As Integer
    Dim INSATUHOKO As Integer '印刷の向きがあることろでＸ方向Ｙ方向指定を向きに基づいて入れ替える
    Dim INSATUKURUKAESI As Integer '印刷で全頁印刷の裏が２ページ上がる時の制御１であれば二枚続のうらの下に上のページの左と左の下を印刷
    ''' <summary>
    ''' Icont starts at 1, unlike the counters above it, which start at 0.
    ''' </summary>
    Dim Icont As Integer = 1 ':プリントページを１増やす

    '↓印刷関連
    Dim MMkai As Integer

    Dim PrnSentaku As Boolean
    Dim A3siyoChk As Boolean
    Dim TyokuPrnSettei As Boolean 'YES　直接　　拡大率直接
    Dim TyokuPrnSetteiKakuninChk As Boolean

    Dim PrWidth As Integer
    Dim PrHeight As Integer

    Dim PrOffsetX As Integer
    Dim PrOffsetY As Integer
    Dim PrinBusu
    Dim Pbairitu

    '床優先座標
    Dim YukaZahyo(3, 1)
    Dim InjiTyosei
    Dim MM As Integer

    Dim PrinterErrChk As Boolean
    Dim PrinterAllChk As Boolean
    Dim PrintChk As Boolean

    Dim PrintSetugoChk As Integer
    Dim PrintSetugo As Integer
    Dim PrintSetugoKaisi As Integer
    Dim PrinterEndChk As Boolean

    Dim ItijiHyoji As Integer
    Dim SujiTakasa1
    Dim SujiTakasa2
    Dim SujiNagasa1
    Dim SujiNagasa2
    ''' <summary>
    ''' Index 3 is the upper bound, so each of these four arrays holds 4 Integers (indexes 0 to 3).
    ''' </summary>
    Dim JusokuUXcount(3) As Integer
    Dim JusokuDXcount(3) As Integer
    Dim JusokuLYcount(3) As Integer
    Dim JusokuRYcount(3) As Integer


    Dim w1 As String

    Dim InjiLeft As Single   '印刷用余白左
    Dim InjiTop As Single   '印刷用余白上
    Dim InjiWW1 As Single '不整形水平構面補正
    Dim InjiWW2 As Single '不整形水平構面補正
    Dim InjiWW3 As Single
    Dim InjiWW4 As Single
    Dim InjiWW5 As Single
    Dim PageKento As Integer '頁設定した時は全部印刷しない

    Dim KabeBairituHyojiChk As Boolean '壁倍率表示印刷チェック　４月専用
    Dim HoldDownChk As Boolean 'ｈｄプリント

    Dim GridBairituChk As Boolean

    '↓印刷関連


    Dim a1 As Double '座標計算
    Dim b1 As Double 'f5 - f6 - k4 * f8+ k4 * f9
    Dim c1 As Double
    Dim f1 As Double
    Dim g1 As Double
    Dim a2 As Double
    Dim b2 As Double 'f7 - f8 + k4 * f8 - k4 * f9
    Dim c2 As Double
    Dim f2 As Double
    Dim g2 As Double
    Dim Eps As Double 'ゼロの近傍
    Dim det As Double
    ''' <summary>
    ''' WorkX(1) and WorkY(1) each hold two Doubles, at indexes 0 and 1.
    ''' </summary>
    Dim WorkX(1) As Double
    Dim WorkY(1) As Double
    Dim x1 As Double
    Dim y1 As Double
    Dim x2 As Double
    Dim y2 As Double
    Dim x3 As Double
    Dim y3 As Double
    Dim x4 As Double
    Dim y4 As Double

    Dim WWorkX As Double '仮に入れる
    Dim WWorkY As Double '仮に入れる

    ''' <summary>
    ''' Upper bound 5 gives six Doubles each, at indexes 0 to 5.
    ''' </summary>
    Dim aaaX(5) As Double
    Dim aaaY(5) As Double

    '軸組みの中で使ってる
    Dim MaxaaaY
    Dim MinaaaY
    Dim NN As Integer
    Dim LL As Integer

    Dim KoyauraChk As Boolean
    Dim TaiyoPChk As Boolean
    Dim DATEprint

    Dim HyoBairitu
    Dim TateBairitu
    Dim YokoBairitu
    Dim TateLine


    Dim JUNKabeHyojiCHK As Boolean

    ''' <summary>
    ''' (20, 3) gives 21 × 4 = 84 Object slots, all Nothing at first.
    ''' </summary>
    Dim TairyokuKabeSyurui(20, 3)
    Dim TairyokuKabeSyuruiCount
    '８ページ用
    Dim Menzai6Bairitu(2, 4)

    Dim JUNTairyokuKabeSyurui(30)
    Dim PrintMaisu As Integer

    Dim PageKiroku(30)
    Dim PageKirokuYukabai As Integer = 0
    Dim TatemonoHanteiHouhouX(9)
    Dim TatemonoHanteiHouhouY(9)

    Dim S_TatemonoHanteiHouhouX(9)
    Dim S_TatemonoHanteiHouhouY(9)
    Dim SikakuNamePrint
    Dim KaidakaChk As Boolean

    Dim CH8Clik As Boolean
    Dim W As String = ""

    Dim PrintkakuninChk1 As Integer 'チェック項目あり
    Dim PrintkakuninChk2 As Integer '頁設定したかどうか
    Dim PrintkakuninChk3 As Integer 'チェックボックス一致
    Dim PrintkakuninChk4 As Integer 'プレビューで頁設定している間はプリンタードライバー頁番号を反応しない
    Dim PrintkakuninChk5 As Integer '頁設定した時に全頁数より超えた場合
    Dim PrintkakuninChk6 As Integer 'パターンBでユーザー名がない時　上下野余白でコメント変更
    Dim PrintkakuninChk7 As Integer 'パターンBでユーザー名がない時　上下野余白でコメント変更二回プレビュー用
    Dim PrintkakuninChk8 As Integer 'パターンBでユーザー名がない時　上下野余白でコメント変更二回プレビュー用
    Dim PrintkakuninChk9 As Integer
    Dim PrintkakuninChk0 As Integer

    Dim Siyoban5 As String '0空白　１表示
    ''' <summary>
    ''' (50, 4) gives 51 × 5 String slots, which start as Nothing, not as an empty string.
    ''' </summary>
    Dim HasiraDosasi(50, 4) As String '１通し柱　２火打ち １方向、２断面算定、5、2*4検討　：断面番号名称

    Dim HasiraDosasiCount As Integer
    ''' <summary>
    ''' This flag and JunKabeUmuChk start True, while the other Boolean fields start False.
    ''' </summary>
    Dim GroupBox2EnablChk As Boolean = True

    Dim JunKabeUmuChk As Boolean = True '((準耐力壁使用チェック時有だけに反応してる第１ページ)) 
End Class
