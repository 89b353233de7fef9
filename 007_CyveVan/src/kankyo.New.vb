' Defines a Windows form that builds its controls in the constructor, releases them on disposal,
' and keeps untyped height and panel-rating arrays plus two Boolean flags.
Imports System.Math
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    '開き勝手1柱
    Dim DfKaiTakasa(2) '高さ（上部、中央、下部）
    '上裏貫＋胴差
    Dim DfUtinoriTakasa(2) '高さ（下部、中央、上部）
    '上部構造用合板
    Dim DfJUNTAITakasa(6) '高さ（上部、中段、下部）
    '面材壁倍率,準耐震倍率
    Dim DfMenZaiSeino(5, 1) '群、上or下
    Dim m_bFlag As Boolean = False             '修正フラグ
    ''' <summary>
    ''' Starting at False means the form begins in the already-checked state.
    ''' </summary>
    Dim KanSaisyoChk As Boolean = False          '最小幅再チェック（true=未チェック、false=チェック済み）

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
