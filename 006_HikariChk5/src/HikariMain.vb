' Defines part of a Windows Forms window whose fields hold its buttons, text boxes, labels, a
' group box and a tooltip, plus a 1001-slot object array. The constructor builds the controls
' through InitializeComponent, and Dispose releases the components container before handing off to
' the base form.
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form
#Region "「Windows フォーム デザイナ」で必要です。"
    'NOTE: 以下の手順で、「Windows フォーム デザイナ」を使用して変更できます。  
    '「Windows フォーム デザイナ」を使用して変更します。  コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls once they are
    ''' assigned.
    ''' </summary>
    Friend WithEvents Button窓面積次 As System.Windows.Forms.Button
    Friend WithEvents Button窓面積前 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text設計事務所名２ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所２ As System.Windows.Forms.TextBox
    Friend WithEvents Button設計者選択 As System.Windows.Forms.Button
    Friend WithEvents Text設計電話番号 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所名１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所登録 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計資格 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計郵便番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' VB array bounds are inclusive, so aaa has slots 0 through 1000, each starting as Nothing.
    ''' </summary>
    Private aaa(1000) As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposing is False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base cleanup still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
