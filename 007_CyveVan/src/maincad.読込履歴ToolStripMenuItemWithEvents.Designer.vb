Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents テキスト全選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床剛性範囲下地塗ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Group風圧力係数 As System.Windows.Forms.GroupBox
    Friend WithEvents Label風圧力係数１階 As System.Windows.Forms.Label
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents Label風圧力係数２階 As System.Windows.Forms.Label
    Friend WithEvents Group壁仕様 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio壁仕様8 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様7 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様1 As System.Windows.Forms.RadioButton
    Friend WithEvents 壁倍率05を土塗壁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 仕様番号表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button各高さ設定 As System.Windows.Forms.Button
    Friend WithEvents 静岡県特有ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 軸組と一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents 起動不具合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox

End Class
