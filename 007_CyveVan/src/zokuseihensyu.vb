' Declares the controls and working fields of a Windows Forms dialog as one part of a partial
' class. The text boxes, labels and group boxes are declared WithEvents, so handlers elsewhere in
' the class can attach to them with Handles clauses. Every control field stays Nothing until some
' other part of the class creates it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing unless another part of the class assigns a container, so any code using it
    ''' must allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly read and set these controls directly, not
    ''' only this form.
    ''' </summary>
    Friend WithEvents Text最短距離１ As System.Windows.Forms.TextBox
    Friend WithEvents Text区画面積 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Textゾーン１補正距離 As System.Windows.Forms.TextBox
    Friend WithEvents Textゾーン１補正床倍 As System.Windows.Forms.TextBox
    Friend WithEvents Textゾーン１補正種類 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Text合成ゾーン２４距離 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン２４床倍 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン２４種類 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text合成ゾーン１３距離 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン１３床倍 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン１３種類 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Text合成ゾーン４床量 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン４距離 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン４床倍 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン４種類 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Text合成ゾーン３床量 As System.Windows.Forms.TextBox
    Friend WithEvents Text合成ゾーン３距離 As System.Windows.Forms.TextBox

#Region "  変数"
    ''' <summary>
    ''' These fields have no As clause, so they are typed Object and late bound. They start as
    ''' Nothing and take the type of whatever is first assigned, which makes arithmetic on them rely
    ''' on runtime conversion.
    ''' </summary>
    Dim kaberitu                      '部材倍率
    Dim WorkNO                        '筋かい仕様NO
    ''' <summary>
    ''' Starts as False for each new form instance.
    ''' </summary>
    Dim SyuryoChk As Boolean
    Dim TokuKabeNo
    Dim Dfkijunten '壁倍率を示す位置選択
    Dim YukaHojosenChk As Boolean
    '回転処理はZokuseicalclate内で行う。元座標に戻すのも同様である。この処理に伴う変数の設定
    '信頼、床、軸組 等種別毎に壁倍率施工回転算定数値・倍率を占めす。　壁倍率施工回転算定は当然回転軸が必要でありその数値から信頼　床　軸組を算定する。
    Dim gZO As System.Drawing.Graphics
    Dim wZO As Integer
    Dim hZO As Integer
    Dim KabesiyoHenko
    ''' <summary>
    ''' Both Single fields start at 0 for each new form instance.
    ''' </summary>
    Dim HiutiYukaBairituSub As Single
    Dim HiutiMensekiSub As Single
#End Region

End Class
