Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents プリンター選択Combo As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents 通り芯編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通り芯一括作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通り芯全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 両方向通り芯全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通芯任意一括ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通芯座標一括ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 面積ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床面積ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バルコニー面積ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 小屋裏物置面積ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 屋根面積ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁長ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外壁長ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 内壁長ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全壁長ライン削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label221 As System.Windows.Forms.Label
    Friend WithEvents Label226 As System.Windows.Forms.Label
    Friend WithEvents Label225 As System.Windows.Forms.Label
    Friend WithEvents Radio屋根勾配30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根仕上30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根勾配20 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根仕上20 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根勾配10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio屋根仕上10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio内壁仕上30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio外壁仕上30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio内壁仕上20 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio外壁仕上20 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio内壁仕上10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio外壁仕上10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床仕上30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床仕上20 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床仕上10 As System.Windows.Forms.RadioButton
    Friend WithEvents Button地耐力登録1 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録7 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録6 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録5 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録4 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録3 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録2 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録9 As System.Windows.Forms.Button
    Friend WithEvents Button地耐力登録8 As System.Windows.Forms.Button
    Friend WithEvents 建物重量環境設定削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator

End Class
