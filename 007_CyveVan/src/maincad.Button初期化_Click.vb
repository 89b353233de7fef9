' Resets the maincad form's weight-calculation fields to their newly created state once the user
' confirms. The click handler asks a Yes/No question first. It then writes 0 into the area, length
' and weight boxes for floors one to three and into the foundation length and weight boxes. It
' blanks the bearing-capacity boxes, while the base loads and coefficients on the form stay as
' they are.
Imports System.Drawing.Printing '「Imports」をファイルの始めに書く必要がある
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears form fields only. It recalculates nothing, so any total shown elsewhere keeps its old
    ''' value until the form's own calculations run again.
    ''' </summary>
    Private Sub Button初期化_Click(sender As Object, e As EventArgs) Handles Button初期化.Click
        ' Chr(13) breaks the confirmation text into lines. The default is Button1 (Yes), so
        ' pressing Enter goes ahead with the reset.
        If MessageBox.Show("屋根・外壁・内壁・床等、" & Chr(13) & "全階の面積、重量枠の内容を、" & Chr(13) & "新規作成した状態に、戻します。" & Chr(13) & "基本となる荷重、係数等は、そのままです。" & Chr(13) & Chr(13) & "よろしいですか？",
 "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            ' Answering No leaves every field untouched.
            Exit Sub
        End If

        '壁量計算Ⅴ関係///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ''1階///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Text屋根単位重量1.Text = 0 : Text屋根面積1.Text = 0 : Text屋根重量1.Text = 0 : Text屋根採用重量1.Text = 0
        ' The integer 0 is turned into the string "0" when it is assigned to Text, so each box
        ' shows a zero rather than going empty.
        Text小屋裏面積1.Text = 0 : Text小屋裏重量1.Text = 0
        Text外壁長1.Text = 0 : Text外壁開口面積1.Text = 0 : Text外壁面積1.Text = 0 : Text外壁重量1.Text = 0 : Text外壁採用重量1.Text = 0
        Text内壁長1.Text = 0 : Text内壁開口面積1.Text = 0 : Text内壁面積1.Text = 0 : Text内壁重量1.Text = 0 : Text内壁採用重量1.Text = 0
        Text床面積1.Text = 0 : Text床重量1.Text = 0 : Text床採用重量1.Text = 0
        Textバル面積1.Text = 0 : Textバル重量1.Text = 0 : Textバル採用重量1.Text = 0
        ' The solar panel fields have only area and weight boxes, with no adopted-weight box, so
        ' they get two resets per floor.
        Text太陽Ｐ面積1.Text = 0 : Text太陽Ｐ重量1.Text = 0
        ''2階/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Text屋根単位重量2.Text = 0 : Text屋根面積2.Text = 0 : Text屋根重量2.Text = 0 : Text屋根採用重量2.Text = 0
        Text小屋裏面積2.Text = 0 : Text小屋裏重量2.Text = 0
        Text外壁長2.Text = 0 : Text外壁開口面積2.Text = 0 : Text外壁面積2.Text = 0 : Text外壁重量2.Text = 0 : Text外壁採用重量2.Text = 0
        Text内壁長2.Text = 0 : Text内壁開口面積2.Text = 0 : Text内壁面積2.Text = 0 : Text内壁重量2.Text = 0 : Text内壁採用重量2.Text = 0
        Text床面積2.Text = 0 : Text床重量2.Text = 0 : Text床採用重量2.Text = 0
        Textバル面積2.Text = 0 : Textバル重量2.Text = 0 : Textバル採用重量2.Text = 0
        ' Floor two uses the same set of fields as floor one, so a field added to one floor needs
        ' a matching line here.
        Text太陽Ｐ面積2.Text = 0 : Text太陽Ｐ重量2.Text = 0
        ''3階///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Text屋根単位重量3.Text = 0 : Text屋根面積3.Text = 0 : Text屋根重量3.Text = 0 : Text屋根採用重量3.Text = 0
        Text小屋裏面積3.Text = 0 : Text小屋裏重量3.Text = 0
        Text外壁長3.Text = 0 : Text外壁開口面積3.Text = 0 : Text外壁面積3.Text = 0 : Text外壁重量3.Text = 0 : Text外壁採用重量3.Text = 0
        Text内壁長3.Text = 0 : Text内壁開口面積3.Text = 0 : Text内壁面積3.Text = 0 : Text内壁重量3.Text = 0 : Text内壁採用重量3.Text = 0
        Text床面積3.Text = 0 : Text床重量3.Text = 0 : Text床採用重量3.Text = 0
        ' The third floor has no balcony boxes, so its block is one line shorter than those for
        ' floors one and two.
        Text太陽Ｐ面積3.Text = 0 : Text太陽Ｐ重量3.Text = 0

        '布/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Textベタ基礎外立長.Text = 0 : Textベタ基礎外立重.Text = 0 : Textベタ基礎内立長.Text = 0 : Textベタ基礎内立重.Text = 0
        Textベタ基礎面.Text = 0 : Textベタ基礎重.Text = 0 : Textベタ基礎採用重量.Text = 0 : Textベタ基礎合計重量.Text = 0
        ' The bearing-capacity boxes are set to an empty string instead of 0. They show as blank
        ' rather than as a zero result.
        Text地耐力重量0.Text = "" : Text地耐力重量1.Text = "" : Text地耐力重量2.Text = "" : Text地耐力重量3.Text = ""
        Text地耐力床面1.Text = "" : Text地耐力床面2.Text = "" : Text地耐力床面3.Text = ""
        Text地耐力平家.Text = "" : Text地耐力その他.Text = "" : Text地耐力重量計.Text = ""
        ' The strip-foundation lengths and weights go back to 0, the same as the slab-foundation
        ' boxes above.
        Text布基礎平家長.Text = 0 : Text布基礎２階長.Text = 0 : Text布基礎無し長.Text = 0
        Text布基礎平家重.Text = 0 : Text布基礎２階重.Text = 0 : Text布基礎無し重.Text = 0
        Text布基礎合計重.Text = 0
        Text布地耐力平家均.Text = "" : Text布地耐力平家重.Text = "" : Text布地耐力平家長.Text = ""
        Text布必要地耐力平家.Text = ""
        Text布地耐力その他均.Text = "" : Text布地耐力その他重.Text = "" : Text布地耐力その他長.Text = ""
        Text布必要地耐力その他.Text = ""

        ' The roof-weight labels for all three floors are cleared along with the text boxes, so
        ' they don't keep stale figures.
        Label屋根重量1.Text = 0 : Label屋根重量2.Text = 0 : Label屋根重量3.Text = 0
    End Sub
End Class
