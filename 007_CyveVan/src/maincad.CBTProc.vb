Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that event handlers in this class can attach to
    ''' them through Handles clauses; replacing one of these fields detaches its handlers from the
    ''' old control.
    ''' </summary>
    Friend WithEvents Button初期化 As System.Windows.Forms.Button
    Friend WithEvents Label333 As System.Windows.Forms.Label
    Friend WithEvents List告示壁倍率 As System.Windows.Forms.ListBox
    Friend WithEvents Group小屋太陽Ｐ As System.Windows.Forms.GroupBox
    Friend WithEvents Radio太陽Ｐ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio小屋裏 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio両方 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelＮ値倍率計 As System.Windows.Forms.Label
    Friend WithEvents Label336 As System.Windows.Forms.Label
    Friend WithEvents TextＮ値倍率３ As System.Windows.Forms.TextBox
    Friend WithEvents TextＮ値倍率２ As System.Windows.Forms.TextBox
    Friend WithEvents TextＮ値倍率１ As System.Windows.Forms.TextBox
    Friend WithEvents CheckＮ値用倍率 As System.Windows.Forms.CheckBox
    Friend WithEvents Label屋根重量3 As System.Windows.Forms.Label
    Friend WithEvents Label339 As System.Windows.Forms.Label
    Friend WithEvents Label屋根重量2 As System.Windows.Forms.Label
    Friend WithEvents Label338 As System.Windows.Forms.Label
    Friend WithEvents Label屋根重量1 As System.Windows.Forms.Label
    Friend WithEvents Label337 As System.Windows.Forms.Label
    Friend WithEvents 多角床全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グリッド表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全床壁柱上階複写ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バルコニーその他床全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 準耐力壁全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 腰垂壁削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 腰垂壁削除各階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 腰垂壁削除全階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床剛性全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 火打全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 火打一括変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 耐力壁線設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床区画一括作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床区画削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 現在の方向床区画削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 階別床区画削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全階床区画削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button水平構面床倍率一覧 As System.Windows.Forms.Button
    Friend WithEvents 補助線延長ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 補助線連結ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button準耐力壁耐力変更 As System.Windows.Forms.Button
    Friend WithEvents ButtonＤＸＦ図面削除 As System.Windows.Forms.Button

    '### kanban用 ０１１ ###
    '### kanban用 ０１１ ###

    '++++++++++++++++++++++++++++++++++++++++++
    '           フック関数定義部
    '++++++++++++++++++++++++++++++++++++++++++
    Const HCBT_ACTIVATE As Integer = 5
    ''' <summary>
    ''' Hook handle that CBTProc passes to UnhookWindowsHookEx on the first HCBT_ACTIVATE
    ''' notification, so only one activated window is moved before the hook removes itself.
    ''' </summary>
    Dim intHookProcHandle As Integer
    ''' <summary>
    ''' CBTProc passes the activated window's handle from wParam and passes Nothing for
    ''' hWndInsertAfter, which marshals as a zero handle.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' CBTProc ignores the return value, so a failed unhook is not reported.
    ''' </summary>
    Private Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hHook As Integer) As Integer
    'フックプロシージャ
    Private Function CBTProc(ByVal nCode As Integer, _
                     ByVal wParam As IntPtr, _
                     ByVal lParam As Integer) As Integer

        '関数の初期値は正常終了
        CBTProc = 0

        'HCBT_ACTIVATE = 5　
        If nCode = HCBT_ACTIVATE Then
            '返されたハンドルを移動
            Dim x As Integer = 100
            Dim y As Integer = 100
            ' The window's top-left corner goes to screen point (100, 100), in pixels; width and
            ' height are passed as zero.
            SetWindowPos(wParam, Nothing, x, y, 0, 0, 21)

            'フックを解除
            UnhookWindowsHookEx(intHookProcHandle)
        End If

        ' The function returns 0 in every case, because CBTProc is set to 0 at the start and never
        ' changed afterward.
        On Error GoTo 0
    End Function


End Class
