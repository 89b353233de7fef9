' Ends an area selection by recording the current point, running the search that matches the
' selection mode, or switching to the select radio button when drawing is off, then redrawing.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'マウスした時の処理（範囲を選択する ）
    Private Sub EriaSakujo()

        bDown = False

        PX3 = WX
        PY3 = WY

        If drawFlag = True Then
            If WorkSentakuSyile = 3 Then
                ' With style 110, only EriaSerch3 runs.
                If WorkStyle <> 110 Then
                    EriaSerch2()
                End If
                EriaSerch3()
            Else
                EriaSerch()
            End If
        Else
            '選択から移動する
            Me.RadioButton選択.Checked = True
        End If


        ' Runs on every path.
        GamenSaihyoji()


    End Sub
End Class
