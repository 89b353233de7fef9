' Designer-generated partial form class that holds the form's controls, mostly check boxes, radio
' buttons, group boxes and labels, as Friend fields that other code in the same assembly can read
' and set. Alongside the controls it keeps private state: a TabPageManager reference, four untyped
' values, three Boolean flags and one Integer. No member declared here runs any code, so every
' field keeps its type's default value until something assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so a handler bound to it with a Handles clause
    ''' follows whatever control the field currently holds, and receives no events while the field
    ''' is Nothing.
    ''' </summary>
    Friend WithEvents GroupBox76 As System.Windows.Forms.GroupBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Radio火打面積3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打面積2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打面積1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox77 As System.Windows.Forms.GroupBox
    Friend WithEvents Check斜め表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Button関連付解除 As System.Windows.Forms.Button
    Friend WithEvents CheckＹ方向表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox78 As System.Windows.Forms.GroupBox
    Friend WithEvents Check特殊壁偏心率計算 As System.Windows.Forms.CheckBox
    Friend WithEvents Check特殊壁充足率計算 As System.Windows.Forms.CheckBox
    Friend WithEvents Check特殊壁Ｎ値計算 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Check保存方法変更 As System.Windows.Forms.CheckBox
    Friend WithEvents Check保存方式変更 As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox79 As System.Windows.Forms.GroupBox
    Friend WithEvents サブパネル表示Check As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents Check室名リスト行間 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio文字6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示4 As System.Windows.Forms.RadioButton
    Friend WithEvents Check視認性向上 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio第３種地盤 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio第２種地盤 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio第１種地盤 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents Check壁仕様表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents Check鉄筋9φ切替 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox84 As System.Windows.Forms.GroupBox
    Friend WithEvents Check壁100誤差通知 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Holds Nothing until it is assigned, so any use before then would raise a
    ''' NullReferenceException.
    ''' </summary>
    Private _tabPageManager As TabPageManager
    ''' <summary>
    ''' These four are declared without a type, so they are Private Object fields that start as
    ''' Nothing, can hold any value, and are used through late binding.
    ''' </summary>
    Dim ItiohZoomBaiRitu
    Dim DfXJikumei
    Dim DfYJikumei
    Dim DfSinGenten
    ''' <summary>
    ''' These Boolean flags start as False.
    ''' </summary>
    Dim L1HasiraCHKDF As Boolean
    Dim SubTutiKABEBairituChk As Boolean
    Dim JidoHozonHenChk As Boolean
    ''' <summary>
    ''' Starts at 0, since Integer fields default to zero.
    ''' </summary>
    Dim HyojiKaisu As Integer

End Class
